Imports GestionQuick

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start: login, the main window and every screen of its menu and toolbar.</summary>
Public Class InicioTests

    ''' <summary>
    ''' Once the screen has started, operator 1, shown as Administrador, is logged in, and the main
    ''' menu and the statistics menu are available.
    ''' </summary>
    <Fact>
    Public Sub ElOperarioSembradoIngresaAlMenuPrincipal()
        EnPantalla(Sub()
                       Assert.Equal(1, Global_idOperario)
                       Assert.Contains("Usuario: Administrador", Principal.Text)
                       Assert.True(Principal.MenuPrincipal.Visible)
                       Assert.True(Principal.MenuEstadisticas.Available)
                   End Sub)
    End Sub

    <Fact>
    Public Sub UnaContrasenaIncorrectaSeRechaza()
        EnPantalla(Sub()
                       ' With esInicioDeSesion False, the login form is shown on its own. Its
                       ' label reports that the database is connected before any login is
                       ' attempted.
                       Dim login As New frmLogin With {.esInicioDeSesion = False}
                       login.Show()
                       Assert.Contains("Base: Conectado", login.lblError.Text)
                       ' A wrong password gives exactly one message box, and the login form stays
                       ' visible instead of closing.
                       Con(Sub() Ingresar(login, "admin", "otra"))
                       Assert.Equal({"Incorrecto!!. Verifique nombre de usuario y contraseña."}, Mensajes)
                       Assert.True(login.Visible)
                       login.Dispose()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Each of these 23 menu or toolbar items must add exactly one MDI child to the main window. If
    ''' one fails, the assertion text names the item and any messages shown.
    ''' </summary>
    <Fact>
    Public Sub CadaItemDelMenuYLaBarraAbreSuPantalla()
        EnPantalla(Sub()
                       Dim items As ToolStripItem() = {Principal.MenuABMOperarios, Principal.MenuItemABMClientes, Principal.MenuItemABMCasas_de_Ventas,
                           Principal.MenuItemABMHerramientasModelos, Principal.MenuABMTecnicos, Principal.MenuItemABMRepuestos,
                           Principal.MenuItemImportarRepuestos, Principal.MenuItemABMProveedores, Principal.MenuItemAgregarOrden,
                           Principal.MenuItemABMOrdenes, Principal.MenuItemAsginacionDeOrdenesATercnicos, Principal.MenuItemMovimientosStock,
                           Principal.MenuItemListadoPedidos, Principal.MenuItemListadoDeHerramientas, Principal.MenuItemAgregarRemitosCompras,
                           Principal.MenuItemListadoRemitosCompras, Principal.MenuItemGestorComprasRepuestos,
                           Principal.MenuItemEstadisticasModelosDeHerramientas, Principal.MenuItemEstadisticasTecnicos,
                           Principal.MenuItemEstadisticasOrdenes, Principal.MenuItemEstadisticasRepuestos,
                           Principal.MenuItemListadoOrdenesParametrizado, Principal.btnPedidos}
                       For Each item As ToolStripItem In items
                           Dim antes As Integer = Principal.MdiChildren.Length
                           Con(Sub() Pulsar(item))
                           ' The count is compared with the number taken before the click, so
                           ' children left open by earlier items do not matter.
                           Assert.True(Principal.MdiChildren.Length = antes + 1, item.Name & String.Join("|", Mensajes))
                       Next
                       Dim dialogos As New List(Of String)
                       ' These three items open windows that are not MDI children. They are
                       ' recorded by name in click order and must appear in exactly the order
                       ' asserted below.
                       For Each item As ToolStripItem In {Principal.MenuItemConfiguracionGeneral, Principal.MenuItemInformaciónDeLaEmpresa, Principal.MenuItemACercaDe}
                           Con(Sub() Pulsar(item), Sub(f) dialogos.Add(f.Name))
                       Next
                       Assert.Equal({"frmConfiguracionSistema", "frmInformacionEmpresa", "frmSplashScreen"}, dialogos)
                       Assert.Empty(Mensajes)
                   End Sub)
    End Sub

End Class
