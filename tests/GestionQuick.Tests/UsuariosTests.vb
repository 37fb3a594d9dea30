Imports GestionQuick

''' <summary>Sessions, users and their areas, technicians, settings and company information.</summary>
Public Class UsuariosTests

    ''' <summary>
    ''' Creates an operator whose password is stored with pgcrypto's crypt and a bf (bcrypt) salt,
    ''' so the login screen accepts "clave" for it while the column holds only the hash. The value
    ''' kept in idOperario links the areas and is returned for later lookups in the grid and the
    ''' database.
    ''' </summary>
    Private Function NuevoOperario(ByVal nombre As String, ByVal usuario As String, Optional ByVal conEstadisticas As Boolean = False) As Long
        Dim idOperario As Long = Id("id_operario", "INSERT INTO operarios (des_operario, nombre_usuario, contrasena_usuario) VALUES (@p0, @p1, crypt('clave', gen_salt('bf')))", nombre, usuario)
        ' The INSERT ... SELECT adds one link row for each area named ESTADISTICAS. If no such
        ' area exists, nothing is linked and nothing fails, so the tests that check the statistics
        ' menu depend on that area existing.
        If conEstadisticas Then Valor("INSERT INTO areas_x_operario (fk_id_area, fk_id_operario) SELECT id_area, @p0 FROM areas WHERE des_area = 'ESTADISTICAS'", idOperario)
        Return idOperario
    End Function

    ''' <summary>
    ''' Every user switch in these tests goes through here: the main window's logout button, then
    ''' the login form that appears is filled with the given credentials. Afterwards the main
    ''' window's title, menus and children reflect the newly logged operator.
    ''' </summary>
    Private Sub CerrarSesionEIngresar(ByVal usuario As String, ByVal contrasena As String)
        Con(Sub() Pulsar(Principal.btnCerrarSesion), Sub(f) Ingresar(CType(f, frmLogin), usuario, contrasena))
    End Sub

    <Fact>
    Public Sub CerrarSesionCierraLasPantallasYElMenuSigueAlOperario()
        Dim nombre As String = Unico("Mostrador")
        Dim usuario As String = Unico("mostrador")
        NuevoOperario(nombre, usuario)
        ' The operator gets no areas, so after switching to it the statistics menu and button must
        ' be hidden. Switching back to admin must show them again, which proves the menu follows
        ' whoever logs in last and not the first login.
        EnPantalla(Sub()
                       ' A client screen is opened first so the test can check that logging out
                       ' closes every open MDI child.
                       Pulsar(Principal.MenuItemABMClientes)
                       CerrarSesionEIngresar(usuario, "clave")
                       Assert.Empty(Principal.MdiChildren)
                       Assert.Contains("Usuario: " & nombre, Principal.Text)
                       Assert.False(Principal.MenuEstadisticas.Available)
                       Assert.False(Principal.btnEstadisticas.Available)
                       CerrarSesionEIngresar("admin", "admin")
                       Assert.True(Principal.MenuEstadisticas.Available)
                       Assert.True(Principal.btnEstadisticas.Available)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaInformacionDeLaEmpresaSeGuardaYTitulaLaVentana()
        ' Saves the company's legal name and tax id, then reopens the form to check that both are
        ' loaded back. It logs in again afterwards because the main title is rebuilt at login with
        ' the company name and the operator.
        EnPantalla(Sub()
                       Con(Sub() Pulsar(Principal.MenuItemInformaciónDeLaEmpresa),
                           Sub(f)
                               Dim info As frmInformacionEmpresa = CType(f, frmInformacionEmpresa)
                               info.txtRazonSocial.Text = "Herramientas del Sur"
                               info.txtCUIT.Text = "30-12345678-9"
                               info.btnGuardar.PerformClick()
                           End Sub)
                       ' Read inside the callback because the form is only reachable there. The
                       ' two fields are joined with "|" so one equality checks both.
                       Dim mostrado As String = ""
                       Con(Sub() Pulsar(Principal.MenuItemInformaciónDeLaEmpresa),
                           Sub(f) mostrado = CType(f, frmInformacionEmpresa).txtRazonSocial.Text & "|" & CType(f, frmInformacionEmpresa).txtCUIT.Text)
                       Assert.Equal("Herramientas del Sur|30-12345678-9", mostrado)
                       CerrarSesionEIngresar("admin", "admin")
                       Assert.Equal("Menu Principal: Herramientas del Sur - Usuario: Administrador", Principal.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AgregaUnOperarioConSusAreas()
        Dim nombre As String = Unico("Operario")
        ' Another workstation's operator, saved just after this one: a higher id.
        Valor("INSERT INTO operarios (id_operario, des_operario) VALUES (1000000000, @p0)", Unico("Operario"))
        EnPantalla(Sub()
                       Dim pantalla As frmABMUsuarios = Abrir(Of frmABMUsuarios)(Principal.MenuABMOperarios)
                       ' Respuesta is No for the add flow here. The technicians test below
                       ' switches it to Yes only before its deletion.
                       Respuesta = DialogResult.No
                       Con(Sub() Pulsar(pantalla.btnAgregar),
                           Sub(f)
                               Dim alta As frmAltaEditarUsuario = CType(f, frmAltaEditarUsuario)
                               alta.txtdes_operario.Text = nombre
                               alta.txtNombreUsuario.Text = nombre
                               alta.txtContrasena.Text = "clave"
                               alta.txtConfirmarContrasena.Text = "clave"
                               ' Single throws unless exactly one list item reads ESTADISTICAS, so
                               ' a missing or duplicated area fails the test at this point instead
                               ' of in a later assertion.
                               alta.Lista.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "ESTADISTICAS").Checked = True
                               alta.btnAceptar.PerformClick()
                           End Sub)
                       ' The new row must be in the grid even though the row with the higher id
                       ' 1000000000 already exists, so it is looked for by its description.
                       Assert.Contains(nombre, Columna(pantalla.Grilla, "Descripción"))
                       ' The password is kept as its hash, which the login checks.
                       Assert.Equal("ESTADISTICAS", Valor("SELECT a.des_area FROM areas a JOIN areas_x_operario x ON x.fk_id_area = a.id_area JOIN operarios o ON o.id_operario = x.fk_id_operario " &
                                                          "WHERE o.des_operario = @p0 AND o.contrasena_usuario <> 'clave' AND o.contrasena_usuario = crypt('clave', o.contrasena_usuario)", nombre))
                       pantalla.Close()
                       ' Logging in with the typed credentials shows that what the form wrote
                       ' matches what the login screen checks.
                       CerrarSesionEIngresar(nombre, "clave")
                       Assert.Contains("Usuario: " & nombre, Principal.Text)
                       CerrarSesionEIngresar("admin", "admin")
                   End Sub)
        ' The row with fixed id 1000000000 is removed at the end because, unlike the other
        ' generated names, the same id would be inserted again on the next run.
        Valor("DELETE FROM operarios WHERE id_operario = 1000000000")
    End Sub

    <Fact>
    Public Sub ElAltaRechazaCampoVacioNombresRepetidosYContrasenasDistintas()
        ' Each Aceptar click fixes the previous fault and meets the next rule: an empty
        ' description, the existing description "Administrador", the existing user name "admin",
        ' then different passwords "una"/"otra". Mensajes must hold exactly those four texts in
        ' that order.
        EnPantalla(Sub()
                       Dim pantalla As frmABMUsuarios = Abrir(Of frmABMUsuarios)(Principal.MenuABMOperarios)
                       Con(Sub() Pulsar(pantalla.btnAgregar),
                           Sub(f)
                               Dim alta As frmAltaEditarUsuario = CType(f, frmAltaEditarUsuario)
                               alta.btnAceptar.PerformClick()
                               alta.txtdes_operario.Text = "Administrador"
                               alta.btnAceptar.PerformClick()
                               alta.txtdes_operario.Text = Unico("Operario")
                               alta.txtNombreUsuario.Text = "admin"
                               alta.btnAceptar.PerformClick()
                               alta.txtNombreUsuario.Text = Unico("usuario")
                               alta.txtContrasena.Text = "una"
                               alta.txtConfirmarContrasena.Text = "otra"
                               alta.btnAceptar.PerformClick()
                           End Sub)
                       Assert.Equal({"El texto ingresado no es válido.!", "Ya hay un operario con ese nombre !!",
                                     "Ya hay un operario con ese nombre de usuario !!", "Las contraseñas ingresadas no son iguales."}, Mensajes)
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditarMuestraLasAreasYLasCambia()
        Dim nombre As String = Unico("Operario")
        ' Created already linked to ESTADISTICAS, so the edit form must load that area checked.
        Dim idOperario As Long = NuevoOperario(nombre, nombre, True)
        EnPantalla(Sub()
                       Dim pantalla As frmABMUsuarios = Abrir(Of frmABMUsuarios)(Principal.MenuABMOperarios)
                       ' Picks the row whose ID column holds the operator's id, so the edit form
                       ' opens for this operator.
                       Elegir(pantalla.Grilla, "ID", idOperario)
                       Dim marcada As Boolean = False
                       Con(Sub() Pulsar(pantalla.btnEditar),
                           Sub(f)
                               Dim editar As frmAltaEditarUsuario = CType(f, frmAltaEditarUsuario)
                               Dim area As ListViewItem = editar.Lista.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "ESTADISTICAS")
                               ' Read before it is unchecked, so the later assertion checks what
                               ' the form loaded and not what the test set.
                               marcada = area.Checked
                               area.Checked = False
                               editar.txtdes_operario.Text = nombre & " editado"
                               editar.btnAceptar.PerformClick()
                           End Sub)
                       Assert.True(marcada)
                       Assert.Equal({"El Operario ha sido actualizado con éxito !!."}, Mensajes)
                       ' Unchecking the only area and accepting must delete its link row, leaving
                       ' zero links for the operator.
                       Assert.Equal(0L, Valor("SELECT count(*) FROM areas_x_operario WHERE fk_id_operario = @p0", idOperario))
                       Assert.Contains(nombre & " editado", Columna(pantalla.Grilla, "Descripción"))
                       pantalla.Close()
                       ' The password boxes were left as loaded: the password stays. A new one replaces it.
                       CerrarSesionEIngresar(nombre, "clave")
                       ' The title must show the edited description, so the rename was saved
                       ' together with the area change.
                       Assert.Contains("Usuario: " & nombre & " editado", Principal.Text)
                       CerrarSesionEIngresar("admin", "admin")
                       pantalla = Abrir(Of frmABMUsuarios)(Principal.MenuABMOperarios)
                       Elegir(pantalla.Grilla, "ID", idOperario)
                       Con(Sub() Pulsar(pantalla.btnEditar),
                           Sub(f)
                               ' Typing the same new value in both boxes passes the equality check
                               ' and replaces the hash. The login with "nueva" afterwards confirms
                               ' the change.
                               CType(f, frmAltaEditarUsuario).txtContrasena.Text = "nueva"
                               CType(f, frmAltaEditarUsuario).txtConfirmarContrasena.Text = "nueva"
                               CType(f, frmAltaEditarUsuario).btnAceptar.PerformClick()
                           End Sub)
                       pantalla.Close()
                       CerrarSesionEIngresar(nombre, "nueva")
                       Assert.Contains("Usuario: " & nombre & " editado", Principal.Text)
                       CerrarSesionEIngresar("admin", "admin")
                   End Sub)
    End Sub

    <Fact>
    Public Sub EliminarRechazaAlOperarioConPedidosOAjustesYBorraAlLibreConSusAreas()
        ' The free one comes first in the list, so the rows after it must stay in the grid.
        Dim libre As Long = NuevoOperario(Unico("Operario"), Unico("u"), True)
        Dim conPedido As Long = NuevoOperario(Unico("Operario"), Unico("u"))
        Valor("INSERT INTO repuestos_pedidos (fec_repuesto_pedido, fk_id_operario) VALUES (now(), @p0)", conPedido)
        Dim conAjuste As Long = NuevoOperario(Unico("Operario"), Unico("u"))
        Valor("INSERT INTO repuestos_ajustes_stock (fec_repuesto_ajuste_stock, fk_id_operario) VALUES (now(), @p0)", conAjuste)
        EnPantalla(Sub()
                       Dim pantalla As frmABMUsuarios = Abrir(Of frmABMUsuarios)(Principal.MenuABMOperarios)
                       ' Deletion is tried on each used operator. Each attempt must be refused
                       ' with the same message, counted as exactly two below.
                       For Each usado As Long In {conPedido, conAjuste}
                           Elegir(pantalla.Grilla, "ID", usado)
                           Con(Sub() Pulsar(pantalla.btnEliminar))
                       Next
                       Assert.Equal(2, Mensajes.Where(Function(m) m = "Existen pedidos o ajustes de stock relacionados a este Operario").Count())
                       Elegir(pantalla.Grilla, "ID", libre)
                       ' The grid's IDs are taken before deleting, without the free one. After
                       ' deletion the grid must equal this list in the same order, so only that
                       ' row disappears and its neighbours stay in place.
                       Dim restantes As List(Of String) = Columna(pantalla.Grilla, "ID").Where(Function(i) i <> CStr(libre)).ToList()
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.Equal(restantes, Columna(pantalla.Grilla, "ID"))
                       Assert.Contains(CStr(conPedido), restantes)
                       Assert.Contains(CStr(conAjuste), restantes)
                       ' Both the operator row and its area links must be gone from the database,
                       ' not just from the grid.
                       Assert.Equal(0L, Valor("SELECT count(*) FROM operarios WHERE id_operario = @p0", libre))
                       Assert.Equal(0L, Valor("SELECT count(*) FROM areas_x_operario WHERE fk_id_operario = @p0", libre))
                       pantalla.Close()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Opens the technician assignment form with an empty order array only to read the Nombre
    ''' column of its technician combo, then closes it. The tests rely on that combo listing enabled
    ''' technicians only.
    ''' </summary>
    Private Function TecnicosHabilitados() As List(Of String)
        Dim asignacion As New frmAltaAsginacionTecnicoOrden With {.IDOrdenes = {}}
        asignacion.Show()
        Dim nombres As List(Of String) = asignacion.cboTecnicos.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Nombre"))).ToList()
        asignacion.Close()
        Return nombres
    End Function

    <Fact>
    Public Sub AgregaHabilitaYEliminaUnTecnico()
        Dim nombre As String = Unico("Tecnico")
        EnPantalla(Sub()
                       Dim pantalla As frmABMTecnicos = Abrir(Of frmABMTecnicos)(Principal.MenuABMTecnicos)
                       Respuesta = DialogResult.No
                       ' On this screen the add form opens from MenuFacturar, not from an Agregar
                       ' button.
                       Con(Sub() Pulsar(pantalla.MenuFacturar),
                           Sub(f)
                               Dim alta As frmAltaEditarTecnico = CType(f, frmAltaEditarTecnico)
                               alta.txtcod_tecnico.Text = nombre
                               alta.txtdes_tecnico.Text = nombre
                               ' Saved disabled first, so the name must appear in the screen's
                               ' grid but not in the assignment combo. Enabling it through Editar
                               ' must then make it appear there.
                               alta.chkHabilitado.Checked = False
                               alta.btnAceptar.PerformClick()
                           End Sub)
                       Assert.Contains(nombre, Columna(pantalla.Grilla, "Nombre"))
                       Assert.DoesNotContain(nombre, TecnicosHabilitados())
                       Elegir(pantalla.Grilla, "Nombre", nombre)
                       Con(Sub() Pulsar(pantalla.btnEditar),
                           Sub(f)
                               Dim editar As frmAltaEditarTecnico = CType(f, frmAltaEditarTecnico)
                               editar.chkHabilitado.Checked = True
                               editar.btnAceptar.PerformClick()
                           End Sub)
                       Assert.Contains(nombre, TecnicosHabilitados())
                       ' Switched to Yes just before the deletion, where the add used No.
                       Respuesta = DialogResult.Yes
                       Elegir(pantalla.Grilla, "Nombre", nombre)
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       ' The screen searches again before the grid is checked, and the tecnicos
                       ' table is queried as well so a row hidden only from the grid would still
                       ' fail the test.
                       Pulsar(pantalla.btnBuscar)
                       Assert.DoesNotContain(nombre, Columna(pantalla.Grilla, "Nombre"))
                       Assert.Equal(0L, Valor("SELECT count(*) FROM tecnicos WHERE des_tecnico = @p0", nombre))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub GuardaElMargenSuperiorDeLaOrden()
        EnPantalla(Sub()
                       Con(Sub() Pulsar(Principal.MenuItemConfiguracionGeneral),
                           Sub(f)
                               Dim configuracion As frmConfiguracionSistema = CType(f, frmConfiguracionSistema)
                               ' 700 is written, then the form is reopened to read it back.
                               ' config.ini in the startup folder must also contain
                               ' MargenSuperiorOrden=700, so the margin is kept in that file.
                               configuracion.nudMargenSuperiorOrden.Value = 700
                               configuracion.btnGuardar.PerformClick()
                           End Sub)
                       Dim mostrado As Decimal = 0
                       Con(Sub() Pulsar(Principal.MenuItemConfiguracionGeneral), Sub(f) mostrado = CType(f, frmConfiguracionSistema).nudMargenSuperiorOrden.Value)
                       Assert.Equal(700D, mostrado)
                       Assert.Contains("MargenSuperiorOrden=700", IO.File.ReadAllText(Application.StartupPath & "/config.ini"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AplicaUnPorcentajeALosPreciosDeUnaMarca()
        ' A new brand with one part at net price 200. Applying 10 percent to that brand should
        ' give 200 × 1.10 = 220 in the parts grid.
        Dim marca As Long = Id("id_repuesto_marca", "INSERT INTO repuestos_marcas (des_repuesto_marca) VALUES (@p0)", Unico("Marca"))
        Dim codigo As String = Unico("R")
        Valor("INSERT INTO repuestos (cod_repuesto, des_repuesto, precio_neto_repuesto, fk_id_repuesto_marca) VALUES (@p0, 'Carbon', 200, @p1)", codigo, marca)
        EnPantalla(Sub()
                       Con(Sub() Pulsar(Principal.MenuItemConfiguracionGeneral),
                           Sub(f)
                               Dim configuracion As frmConfiguracionSistema = CType(f, frmConfiguracionSistema)
                               configuracion.CboMarcas.SelectedValue = marca
                               configuracion.nudPorcentajePrecio.Value = 10
                               configuracion.btnAplicarPorcentajePrecio.PerformClick()
                           End Sub)
                       Assert.Equal({"Los Precios se han actualizado con éxito"}, Mensajes)
                       Dim repuestos As frmABMRepuestos = Abrir(Of frmABMRepuestos)(Principal.MenuItemABMRepuestos)
                       repuestos.TxtBuscar.Text = codigo
                       Pulsar(repuestos.btnBuscar)
                       ' The search by the part's code leaves that part in the first row, and
                       ' Precio Neto must read 220.
                       Assert.Equal(220D, CDec(repuestos.Grilla.Rows(0).Cells("Precio Neto").Value))
                       repuestos.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub AplicarUnPorcentajeSinMarcaSeRechaza()
        EnPantalla(Sub()
                       Con(Sub() Pulsar(Principal.MenuItemConfiguracionGeneral),
                           Sub(f)
                               Dim configuracion As frmConfiguracionSistema = CType(f, frmConfiguracionSistema)
                               ' SelectedIndex -1 leaves no item selected while the box still
                               ' shows the text "Ninguna". Applying must then be refused with the
                               ' single message "Seleccione bien la Marca."
                               configuracion.CboMarcas.SelectedIndex = -1
                               configuracion.CboMarcas.Text = "Ninguna"
                               configuracion.btnAplicarPorcentajePrecio.PerformClick()
                           End Sub)
                       Assert.Equal({"Seleccione bien la Marca."}, Mensajes)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElAcercaDeSeCierraConUnClic()
        EnPantalla(Sub()
                       Dim abierto As Boolean = False
                       Dim cerrado As Boolean = False
                       Con(Sub() Pulsar(Principal.MenuItemACercaDe),
                           Sub(f)
                               ' Both flags are read inside the callback while the form is still
                               ' reachable. The splash opened from the About menu must be visible,
                               ' and calling its click handler directly must hide it.
                               abierto = f.Visible
                               CType(f, frmSplashScreen).frmSplashScreen_Click(f, EventArgs.Empty)
                               cerrado = Not f.Visible
                           End Sub)
                       Assert.True(abierto)
                       Assert.True(cerrado)
                   End Sub)
    End Sub

End Class
