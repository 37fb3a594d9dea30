' Main MDI window of the application. On load it runs the login flow, builds the shared in-memory
' table of pending order items, and shows or hides the statistics entries for the logged-in
' operator. The login flow in activarFormularioLogin closes every child window and hides the menu
' and toolbar while a modal login runs, then reloads operator data and permissions; the logout
' button repeats it. Most menu handlers open one child form with this window as MDI parent, and
' many disable their own menu item first. actualizarImportePedido sums the shared items table into
' the text of the orders button, and disposing this window ends the whole process.
Imports GestionQuick.mdlSistema
Imports GestionQuick.mdlDefinicionClases

Public Class frmMenuPrincipal
    Public emitirSonido As Boolean = True

    ''' <summary>
    ''' Opens the configuration window as a modal dialog. ShowDialog blocks until the window closes,
    ''' and the explicit Dispose is needed because a form shown with ShowDialog is not disposed when
    ''' it closes. The same pattern serves the company information and about windows below, each
    ''' creating a fresh instance per click.
    ''' </summary>
    Private Sub MenuItemConfiguracionGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemConfiguracionGeneral.Click
        Try
            Dim oForm As New frmConfiguracionSistema
            oForm.ShowDialog()
            oForm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Every Try-wrapped handler in this form reports the same way: a message box, then one
            ' error-log line made of the message, the form name and a handler tag, separated by
            ' single spaces.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemConfiguracionGeneral_Click")
        End Try
    End Sub

    Private Sub MenuItemInformaciónDeLaEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInformaciónDeLaEmpresa.Click
        Try
            Dim oForm As New frmInformacionEmpresa
            oForm.ShowDialog()
            oForm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemInformaciónDeLaEmpresa_Click")
        End Try
    End Sub

    Private Sub MenuItemACercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemACercaDe.Click
        Try
            Dim oForm As New frmSplashScreen()
            oForm.ShowDialog()
            oForm.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemACercaDe_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when this window is disposed, which ties the lifetime of the whole application to the
    ''' main menu.
    ''' </summary>
    Private Sub frmMenuPrincipal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            ' The shared items dataset reference is cleared, then End stops the process
            ' immediately, so no other open form or pending code keeps running. The Catch can only
            ' see a failure of the assignment, because End never returns.
            GlobalDatasetItemsPedido = Nothing
            End
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmMenuPrincipal_Disposed")
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The login runs first, so clsOperario has loaded the operator before the
    ''' title and permissions below read it.
    ''' </summary>
    Private Sub frmMenuPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.WaitCursor
            BackColor = Color.White

            ' The login dialog is modal, so the rest of Load waits until it closes.
            activarFormularioLogin()

            'Inicializo los Items pendientes de registracion
            GlobalDatasetItemsPedido.Tables.Add("Items")
            ' The dataset must already exist when Load runs. Adding a second table named Items
            ' would throw, so this block relies on running once per process. Columns added by name
            ' alone are String columns, so readers such as actualizarImportePedido have to convert
            ' the values with CDbl.
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("ID")
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("Fecha")
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("Cantidad")
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("Repuesto")
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("$ Neto")
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("% IVA")
            GlobalDatasetItemsPedido.Tables("Items").Columns.Add("$ Total")
            ' With the discount percentage at 0, the orders button shows the plain sum of the item
            ' totals until other code changes it.
            GlobalPorcDescuentoPedido = 0

            ' The title is rebuilt here without the company name that activarFormularioLogin put
            ' in. It ends up as "Menu Principal  - Usuario: " followed by the operator name (two
            ' spaces, from the concatenation). A later logout sets the longer title again.
            Me.Text = "Menu Principal "
            Me.Text = Me.Text & " - Usuario: " & clsOperario.getdes_operario()

            ' habilitarAccesosUsuarios already ran inside activarFormularioLogin. This second call
            ' reads the operator's areas again.
            habilitarAccesosUsuarios()

            Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmMenuPrincipal_Load")
        End Try
        ' The cursor is restored after the Catch as well, so a failure above never leaves the wait
        ' cursor showing.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has no access modifier, so it is Public and other forms can call it to refresh the orders
    ''' button. Each "$ Total" string is converted with CDbl under the current culture. An empty or
    ''' non-numeric value throws, is reported, and the button keeps its previous text. An empty
    ''' table yields "  $ 0.00".
    ''' </summary>
    Sub actualizarImportePedido()
        Try
            Dim importeTotal As Double = 0
            For intRow As Integer = 0 To GlobalDatasetItemsPedido.Tables("Items").Rows.Count - 1
                importeTotal = importeTotal + CDbl(GlobalDatasetItemsPedido.Tables("Items").Rows(intRow).Item("$ Total"))
            Next
            ' Applies the discount as a percentage of the sum. For example, totals summing to 250
            ' with GlobalPorcDescuentoPedido = 10 give 250 - 10*250/100 = 225, shown as "  $
            ' 225.00" with the two leading spaces kept.
            btnPedidos.Text = "  $ " & Format((importeTotal - GlobalPorcDescuentoPedido * importeTotal / 100), "0.00")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "actualizarImportePedido")
        End Try
    End Sub
    ''' <summary>
    ''' Shared by Load and logout. It disposes all child windows, blocks on a modal login with the
    ''' menu and toolbar hidden, then reloads the operator, title and permissions before showing the
    ''' menu again.
    ''' </summary>
    Private Sub activarFormularioLogin()
        Try
            ' The count is captured before the loop because each Dispose removes that child from
            ' MdiChildren. Reading index 0 on every pass therefore always picks a child that is
            ' still open. With 3 children the loop runs 3 times and disposes 3 different forms,
            ' leaving none.
            Dim intCantidadHijos As Integer = Me.MdiChildren.Length
            For intIndex As Integer = 0 To intCantidadHijos - 1
                Dim frmX As Form = Me.MdiChildren(0)
                frmX.Dispose()
            Next
            ' Menu and toolbar stay hidden so nothing can be opened while no operator is logged
            ' in.
            Me.MenuPrincipal.Visible = False
            Me.BarraHerramientas.Visible = False

            Dim frmFormularioLogin As New frmLogin
            ' Set before ShowDialog, so the login form already has the value when it loads.
            frmFormularioLogin.esInicioDeSesion = False
            frmFormularioLogin.ShowDialog()
            frmFormularioLogin.Dispose()
            ' Loads operator data for whatever Global_idOperario holds once the dialog has closed.
            ' The title and permission steps that follow depend on it.
            clsOperario.getOperario(Global_idOperario)
            Me.Text = "Menu Principal: " & INIAccess.GetRazonSocial
            Me.Text = Me.Text & " - Usuario: " & clsOperario.getdes_operario()
            habilitarAccesosUsuarios()
            Me.MenuPrincipal.Visible = True
            Me.BarraHerramientas.Visible = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The tag is the load handler's name, so failures in this method appear in the error
            ' log under frmMenuPrincipal_Load.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmMenuPrincipal_Load")
        End Try
    End Sub

    'Activar los accesos a los usuarios que no tienen todos los accesos
    Private myDataset As New DataSet
    ''' <summary>
    ''' Class-level counter that habilitarAccesosUsuarios uses as its For variable. After that loop
    ''' it keeps the value it ended with.
    ''' </summary>
    Private i As Integer
    ''' <summary>
    ''' Platform-invoke declaration of the user32 FlashWindowEx call. The structure goes by
    ''' reference, and the caller must fill cbSize with the marshalled size of FLASHWINFO and hwnd
    ''' with the target window handle before calling.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")> _
    Public Shared Function FlashWindowEx(ByRef pfwi As FLASHWINFO) As Integer
    End Function

    ''' <summary>
    ''' FLASHW_ALL is 1 Or 2 = 3, flashing both caption and taskbar button. FLASHW_TIMERNOFG
    ''' (&amp;HC) adds the 8 flag to FLASHW_TIMER, so flashing continues until the window comes to
    ''' the foreground. dwFlags is Int32, so these values need CInt when assigned under Option
    ''' Strict.
    ''' </summary>
    Public Enum FLASHWINFOFLAGS
        FLASHW_STOP = 0
        FLASHW_CAPTION = &H1
        FLASHW_TRAY = &H2
        FLASHW_ALL = FLASHW_CAPTION Or FLASHW_TRAY
        FLASHW_TIMER = &H4
        FLASHW_TIMERNOFG = &HC
    End Enum

    ''' <summary>
    ''' Field order and types follow the Win32 FLASHWINFO layout: structure size, window handle,
    ''' flags, number of flashes, and timeout in milliseconds (0 means the cursor blink rate).
    ''' </summary>
    Public Structure FLASHWINFO
        Public cbSize As UInt32
        Public hwnd As IntPtr
        Public dwFlags As Int32
        Public uCount As UInt32
        Public dwTimeout As Int32
    End Structure

    ''' <summary>
    ''' Shows the statistics menu and toolbar button only if the operator's area list contains
    ''' ESTADISTICAS. Every other area name falls into the empty Case Else and changes nothing.
    ''' </summary>
    Private Sub habilitarAccesosUsuarios()
        Try
            myDataset = clsAreas_x_Operario.getAreas_x_Operario_DataSet(Global_idOperario) 'Carga todos los accesos de ese operariio
            ' Both entries are hidden before the scan. Otherwise an operator without the area,
            ' logging in after one who had it, would still see them. An empty area list leaves
            ' them hidden.
            MenuEstadisticas.Visible = False
            btnEstadisticas.Visible = False
            For i = 0 To myDataset.Tables("TablaMultiple").Rows.Count - 1
                ' Select Case compares the cell value with the literal under Option Compare, which
                ' is binary and case-sensitive by default, so only an exact "ESTADISTICAS"
                ' matches. A repeated row just sets the same visibility again.
                Select Case myDataset.Tables("TablaMultiple").Rows(i).Item("desArea")
                    Case "ESTADISTICAS"
                        MenuEstadisticas.Visible = True
                        btnEstadisticas.Visible = True
                    Case Else
                End Select
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "habilitarAccesosUsuarios")
        End Try
    End Sub

    Private Sub MenuMosaicoVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMosaicoVertical.Click
        ' Rearranges the open MDI children inside the client area. ArrangeIcons only moves
        ' minimized children.
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MenuOrganizarIconos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOrganizarIconos.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub MenuCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCascada.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MenuMosaicoHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMosaicoHorizontal.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuItemSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Close leads to disposal of this window, and frmMenuPrincipal_Disposed then ends the whole
    ''' process.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub frmMenuPrincipal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "frmMenuPrincipal_Resize")
        End Try
    End Sub

    ''' <summary>
    ''' Logout simply reruns the login flow, which first disposes every open child window. The
    ''' shared pending-items table is left as it is.
    ''' </summary>
    Private Sub btnCerrarSesion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrarSesion.Click
        Try
            activarFormularioLogin()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnCerrarSesion_Click")
        End Try
    End Sub

    Private Sub MenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Menu items disabled this way before opening their window cannot start a second copy. Nothing
    ''' in this form sets Enabled back to True. The cursor reset after End Try also runs when an
    ''' exception occurs.
    ''' </summary>
    Private Sub MenuABMOperarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuABMOperarios.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            MenuABMOperarios.Enabled = False
            Dim frmFormularioABMUsuarios As New frmABMUsuarios
            frmFormularioABMUsuarios.MdiParent = Me
            frmFormularioABMUsuarios.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuABMOperarios_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemABMClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemABMClientes.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same single-instance pattern as the operators window: disable the menu item, then
            ' open the child as an MDI child.
            MenuItemABMClientes.Enabled = False
            Dim frmFormularioABMClientes As New frmABMClientes
            frmFormularioABMClientes.MdiParent = Me
            frmFormularioABMClientes.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMClientes_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemABMCasas_de_Ventas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemABMCasas_de_Ventas.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Disabled before opening, like the other maintenance windows, so only one
            ' points-of-sale window can come from this menu item.
            MenuItemABMCasas_de_Ventas.Enabled = False
            Dim frmFormularioABMCasasDeVentas As New frmABMCasas_de_Ventas
            frmFormularioABMCasasDeVentas.MdiParent = Me
            frmFormularioABMCasasDeVentas.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMCasas_de_Ventas_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemABMHerramientasModelos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemABMHerramientasModelos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the tool models window.
            MenuItemABMHerramientasModelos.Enabled = False
            Dim frmFormularioABMHerramientasModelos As New frmABMHerramientasModelos
            frmFormularioABMHerramientasModelos.MdiParent = Me
            frmFormularioABMHerramientasModelos.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMHerramientasModelos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuABMTecnicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuABMTecnicos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the technicians window.
            MenuABMTecnicos.Enabled = False
            Dim frmFormularioABMTecnicos As New frmABMTecnicos
            frmFormularioABMTecnicos.MdiParent = Me
            frmFormularioABMTecnicos.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuABMTecnicos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemABMRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemABMRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the spare parts window.
            MenuItemABMRepuestos.Enabled = False
            Dim frmFormularioABMRepuestos As New frmABMRepuestos
            frmFormularioABMRepuestos.MdiParent = Me
            frmFormularioABMRepuestos.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMRepuestos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemImportarRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemImportarRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the import window.
            MenuItemImportarRepuestos.Enabled = False
            Dim frmFormularioImportarRepuestosDesdeArchivo As New frmImportarRepuestosDesdeArchivo
            frmFormularioImportarRepuestosDesdeArchivo.MdiParent = Me
            frmFormularioImportarRepuestosDesdeArchivo.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The tag repeats the spare parts handler's name, so import failures are logged as
            ' MenuItemABMRepuestos_Click.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMRepuestos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemABMProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemABMProveedores.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the suppliers window.
            MenuItemABMProveedores.Enabled = False
            Dim frmFormularioABMProveedores As New frmABMProveedores
            frmFormularioABMProveedores.MdiParent = Me
            frmFormularioABMProveedores.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMProveedores_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does not disable its menu item, so several new-order windows can be open at once.
    ''' </summary>
    Private Sub MenuItemAgregarOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAgregarOrden.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmFormularioAltaOrden As New frmAltaOrden
            frmFormularioAltaOrden.MdiParent = Me
            ' StartPosition must be Manual for the Top value set before Show to be used, which
            ' places the window against the top edge of the MDI area.
            frmFormularioAltaOrden.StartPosition = FormStartPosition.Manual
            frmFormularioAltaOrden.Top = 0
            frmFormularioAltaOrden.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemAgregarOrden_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemABMOrdenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemABMOrdenes.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the orders maintenance window.
            MenuItemABMOrdenes.Enabled = False
            Dim frmFormularioABMOrdenes As New frmABMOrdenes
            frmFormularioABMOrdenes.MdiParent = Me
            frmFormularioABMOrdenes.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemABMOrdenes_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemAsginacionDeOrdenesATercnicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAsginacionDeOrdenesATercnicos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the order assignment window.
            MenuItemAsginacionDeOrdenesATercnicos.Enabled = False
            Dim frmFormularioListadoOrdenesParaAsginacion As New frmListadoOrdenesParaAsginacion
            frmFormularioListadoOrdenesParaAsginacion.MdiParent = Me
            frmFormularioListadoOrdenesParaAsginacion.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemAsginacionDeOrdenesATercnicos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Does not disable its menu item, so each click opens another stock movements window.
    ''' </summary>
    Private Sub MenuItemMovimientosStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemMovimientosStock.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmFormularioStockRepuestos As New frmListadoMovimientosStockRepuestos
            frmFormularioStockRepuestos.MdiParent = Me
            frmFormularioStockRepuestos.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemMovimientosStock_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Toggle for the pending-order window: checking creates a new instance, and unchecking
    ''' disposes the open one. The button's text is the amount written by actualizarImportePedido.
    ''' </summary>
    Private Sub btnPedidos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPedidos.CheckedChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            If (btnPedidos.Checked) Then
                Dim frmFormularioABMPedidos As New frmABMRepuestoPedido
                ' This window's width is passed before Show, so the child already has it while it
                ' loads.
                frmFormularioABMPedidos.intWidthMenuPrincipal = Me.Width

                frmFormularioABMPedidos.MdiParent = Me
                frmFormularioABMPedidos.Show()
            Else
                ' The child is found by its Name property, and only the first match is disposed.
                ' If the user already closed that window, nothing matches and unchecking does
                ' nothing.
                For Each x As Form In Me.MdiChildren
                    If x.Name = "frmABMRepuestoPedido" Then
                        x.Dispose()
                        Exit For

                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnPedidos_CheckedChanged")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemListadoPedidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemListadoPedidos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the orders listing.
            MenuItemListadoPedidos.Enabled = False
            Dim frmFormularioListadoPedidos As New frmListadoRepuestosPedidos
            frmFormularioListadoPedidos.MdiParent = Me
            frmFormularioListadoPedidos.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemListadoPedidos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemListadoDeHerramientas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemListadoDeHerramientas.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the tools listing.
            MenuItemListadoDeHerramientas.Enabled = False
            Dim frmFormularioEmpleadosxHerramientas As New frmListadoHerramientas
            frmFormularioEmpleadosxHerramientas.MdiParent = Me
            frmFormularioEmpleadosxHerramientas.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemListadoDeHerramientas_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemAgregarRemitosCompras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAgregarRemitosCompras.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the purchase receipts window. The cursor is reset
            ' both here and after End Try.
            MenuItemAgregarRemitosCompras.Enabled = False
            Dim frmFormularioAltaRemitoCompras As New frmAltaRemitoCompra
            frmFormularioAltaRemitoCompras.MdiParent = Me
            frmFormularioAltaRemitoCompras.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemAgregarRemitosCompras_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemListadoRemitosCompras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemListadoRemitosCompras.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the purchase receipts listing.
            MenuItemListadoRemitosCompras.Enabled = False
            Dim frmFormularioListadoRemitosCompras As New frmListadoRemitosCompras
            frmFormularioListadoRemitosCompras.MdiParent = Me
            frmFormularioListadoRemitosCompras.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemListadoRemitosCompras_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemGestorComprasRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemGestorComprasRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern for the purchasing manager window.
            MenuItemGestorComprasRepuestos.Enabled = False
            Dim frmFormularioGestorCompras As New frmListadoGestorComprasRepuestos
            frmFormularioGestorCompras.MdiParent = Me
            frmFormularioGestorCompras.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemGestorComprasRepuestos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Validates the typed order number, checks that the order exists, and opens it in a new edit
    ''' window titled with the number.
    ''' </summary>
    Private Sub btnBuscarOrden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarOrden.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Resets the tooltip to the prompt on each search, replacing "Orden no encontrada"
            ' left by a previous miss.
            txtIDOrden.ToolTipText = "Ingrese el Número de Orden"
            If Not clsUtilidades.esNumero(txtIDOrden.Text) Then

                MessageBox.Show(clsUtilidades.getMensajeError(), "Número Orden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtIDOrden.Select(0, txtIDOrden.Text.Length)
                txtIDOrden.Focus()
                ' Exit Sub leaves without running the reset after End Try, because there is no
                ' Finally, so the cursor is restored here first.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' CLng runs only on text that esNumero accepted. A number outside the Long range still
            ' throws and is reported by the Catch.
            If clsOrden.existeOrden(CLng(txtIDOrden.Text)) Then
                Dim frm As New frmEditarOrden
                frm.idOrden = CLng(txtIDOrden.Text)
                frm.MdiParent = Me
                ' The title is built from the text before the next line clears the box.
                frm.Text = "Orden Número: " & txtIDOrden.Text
                txtIDOrden.Text = ""
                frm.Show()
            Else
                ' A missing order is signalled only through the tooltip, with no message box. The
                ' typed number stays in the box.
                txtIDOrden.ToolTipText = "Orden no encontrada"

            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "btnBuscarOrden_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtIDOrden_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIDOrden.KeyUp
        Try
            ' Pressing Enter in the box runs the same search as the button. The KeyEventArgs is
            ' passed on as the EventArgs argument.
            If e.KeyCode = Keys.Return Then
                btnBuscarOrden_Click(sender, e)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log tag says KeyPress although this handler handles KeyUp, so search the error
            ' log for that name.
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "txtIDOrden_KeyPress")
        End Try
    End Sub

    ''' <summary>
    ''' The statistics windows do not disable their menu items, so repeated clicks open further
    ''' instances.
    ''' </summary>
    Private Sub MenuItemEstadisticasModelosDeHerramientas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEstadisticasModelosDeHerramientas.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim frmFormularioEstadisticasModelosHerramientas As New frmEstadisticasModelosHerramientas
            frmFormularioEstadisticasModelosHerramientas.MdiParent = Me
            frmFormularioEstadisticasModelosHerramientas.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemEstadisticasModelosDeHerramientas_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemEstadisticasTecnicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEstadisticasTecnicos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same multi-instance opening as the tool model statistics, here for technicians.
            Dim frmFormularioEstadisticasTecnicos As New frmEstadisticasTecnicos
            frmFormularioEstadisticasTecnicos.MdiParent = Me
            frmFormularioEstadisticasTecnicos.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemEstadisticasTecnicos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemEstadisticasOrdenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEstadisticasOrdenes.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same multi-instance opening for order statistics.
            Dim frmFormularioEstadisticasOrdenes As New frmEstadisticasOrdenes
            frmFormularioEstadisticasOrdenes.MdiParent = Me
            frmFormularioEstadisticasOrdenes.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemEstadisticasOrdenes_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemEstadisticasRepuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEstadisticasRepuestos.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same multi-instance opening for spare parts statistics.
            Dim frmFormularioEstadisticasRepuestos As New frmEstadisticasRepuestos
            frmFormularioEstadisticasRepuestos.MdiParent = Me
            frmFormularioEstadisticasRepuestos.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemEstadisticasRepuestos_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MenuItemListadoOrdenesParametrizado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemListadoOrdenesParametrizado.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same disable-then-open pattern as the maintenance windows. The local variable shares
            ' the form class's name, which VB allows.
            MenuItemListadoOrdenesParametrizado.Enabled = False
            Dim frmListadoOrdenesParametrizado As New frmListadoOrdenesParametrizado
            frmListadoOrdenesParametrizado.MdiParent = Me
            frmListadoOrdenesParametrizado.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TXTAccess.escribirLineaError(ex.Message & Space(1) & Me.Name & Space(1) & "MenuItemListadoOrdenesParametrizado_Click")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
