Imports GestionQuick

''' <summary>Clients and their categories and transports, shops, tool models and tools.</summary>
Public Class ClientesTests

    Private Function NuevaCategoria() As Long
        ' Unico gives the description a distinct value so repeated runs do not clash. Id is given
        ' the key column and the insert, and its result is used as the new category's key.
        Return Id("id_cliente_categoria", "INSERT INTO clientes_categorias (des_cliente_categoria) VALUES (@p0)", Unico("Categoria"))
    End Function

    Private Function NuevoTransporte() As Long
        Return Id("id_transporte", "INSERT INTO transportes (des_transporte) VALUES (@p0)", Unico("Transporte"))
    End Function

    ''' <summary>Deletes the grid row whose column holds valor, answering Yes.</summary>
    Private Sub Eliminar(ByVal grilla As DataGridView, ByVal boton As ToolStripItem, ByVal columna As String, ByVal valor As Object)
        ' Selects the row first, because the delete button acts on the grid's current row.
        Elegir(grilla, columna, valor)
        ' Con is called without a callback because deleting opens no form. Only the recorded
        ' messages and the database show the result.
        Con(Sub() Pulsar(boton))
    End Sub

    <Fact>
    Public Sub AgregaUnClienteConSuIVACategoriaYTransporte()
        Dim categoria As Long = NuevaCategoria()
        Dim transporte As Long = NuevoTransporte()
        Dim nombre As String = Unico("Cliente")
        EnPantalla(Sub()
                       Dim pantalla As frmABMClientes = Abrir(Of frmABMClientes)(Principal.MenuItemABMClientes)
                       ' Set to No before adding. The assert after the add expects exactly one
                       ' recorded message, which starts with the success text.
                       Respuesta = DialogResult.No
                       Con(Sub() Pulsar(pantalla.btnAgregar),
                           Sub(f)
                               Dim alta As frmAltaEditarCliente = CType(f, frmAltaEditarCliente)
                               alta.txtdes_cliente.Text = nombre
                               alta.txttel_cliente.Text = "4444"
                               ' 2L is the IVA situation id stored in fk_id_tipo_iva. The query
                               ' below joins the three keys with "|", for example "2|17|9", and
                               ' checks them all at once.
                               alta.cboSitIVA.SelectedValue = 2L
                               alta.cboClientesCategorias.SelectedValue = categoria
                               alta.cboTransportes.SelectedValue = transporte
                               alta.btnAceptar.PerformClick()
                           End Sub)
                       Assert.StartsWith("El Cliente ha sido agregado con éxito !!.", Mensajes.Single())
                       Assert.Equal("2|" & categoria & "|" & transporte, Valor("SELECT fk_id_tipo_iva || '|' || fk_id_cliente_categoria || '|' || fk_id_transporte FROM clientes WHERE des_cliente = @p0", nombre))
                       ' Searching by the unique name should list exactly one row, the new client.
                       pantalla.TxtBuscar.Text = nombre
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({nombre}, Columna(pantalla.Grilla, "Descripción"))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElAltaRechazaElNombreVacioYElClienteRepetido()
        Dim categoria As Long = NuevaCategoria()
        Dim nombre As String = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", NuevoCliente()))
        EnPantalla(Sub()
                       Dim pantalla As frmABMClientes = Abrir(Of frmABMClientes)(Principal.MenuItemABMClientes)
                       Con(Sub() Pulsar(pantalla.btnAgregar),
                           Sub(f)
                               Dim alta As frmAltaEditarCliente = CType(f, frmAltaEditarCliente)
                               ' The first Aceptar, with the name still empty, gives the
                               ' invalid-text message. The second uses a name that already exists
                               ' and gives the duplicate message. The count of 1 shows no second
                               ' row was written.
                               alta.btnAceptar.PerformClick()
                               alta.txtdes_cliente.Text = nombre
                               alta.cboSitIVA.SelectedValue = 1L
                               alta.cboClientesCategorias.SelectedValue = categoria
                               alta.btnAceptar.PerformClick()
                           End Sub)
                       Assert.Equal({"El texto ingresado no es válido.!", "El cliente ya está cargado !!"}, Mensajes)
                       Assert.Equal(1L, Valor("SELECT count(*) FROM clientes WHERE des_cliente = @p0", nombre))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub EditaUnClienteYLaFilaMuestraElCambio()
        Dim idCliente As Long = NuevoCliente()
        Valor("UPDATE clientes SET fk_id_cliente_categoria = @p0 WHERE id_cliente = @p1", NuevaCategoria(), idCliente)
        Dim nombre As String = Unico("Editado")
        EnPantalla(Sub()
                       Dim pantalla As frmABMClientes = Abrir(Of frmABMClientes)(Principal.MenuItemABMClientes)
                       Pulsar(pantalla.btnBuscar)
                       ' Picks the client by ID, so the Editar button opens that client.
                       Elegir(pantalla.Grilla, "ID", idCliente)
                       Con(Sub() Pulsar(pantalla.btnEditar),
                           Sub(f)
                               Dim editar As frmAltaEditarCliente = CType(f, frmAltaEditarCliente)
                               editar.txtdes_cliente.Text = nombre
                               editar.btnAceptar.PerformClick()
                           End Sub)
                       Assert.Equal({"El Cliente ha sido actualizado con éxito !!."}, Mensajes)
                       ' The edited name is read from the grid right after saving, with no new
                       ' search. This checks that the form refreshes the row itself.
                       Assert.Equal(nombre, pantalla.Grilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("ID").Value) = idCliente).Cells("Descripción").Value)
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub EliminaUnClienteYRechazaAlQueTieneOrdenes()
        ' Creates one client with no orders and one with an order. Only the first can be deleted.
        Dim libre As Long = NuevoCliente()
        Dim conOrden As Long = NuevoCliente()
        NuevaOrden("Reparación", conOrden)
        EnPantalla(Sub()
                       Dim pantalla As frmABMClientes = Abrir(Of frmABMClientes)(Principal.MenuItemABMClientes)
                       Pulsar(pantalla.btnBuscar)
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", conOrden)
                       ' The refusal is the last message. The first message is the delete
                       ' question, which includes the client's phone followed by a line feed.
                       Assert.Equal("Existen ordenes relacionadas a este Cliente", Mensajes.Last())
                       ' After the refusal, the current row is still the refused client, so its
                       ' phone can be read from it.
                       Dim telefono As String = CStr(pantalla.Grilla.CurrentRow.Cells("Telefono").Value)
                       Assert.Contains("Telefono:  " & telefono & Chr(10), Mensajes.First())
                       ' Builds the expected grid ahead of time: the same IDs in the same order,
                       ' minus the client about to be deleted.
                       Dim restantes As List(Of String) = Columna(pantalla.Grilla, "ID").Where(Function(i) i <> CStr(libre)).ToList()
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", libre)
                       Assert.Equal(restantes, Columna(pantalla.Grilla, "ID"))
                       ' Both database checks confirm that only the client without orders was
                       ' removed.
                       Assert.Equal(1L, Valor("SELECT count(*) FROM clientes WHERE id_cliente = @p0", conOrden))
                       Assert.Equal(0L, Valor("SELECT count(*) FROM clientes WHERE id_cliente = @p0", libre))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub BuscaPorTextoYPorCategoria()
        Dim categoria As Long = NuevaCategoria()
        Dim prefijo As String = Unico("Busqueda")
        ' Inserts two clients that share the prefix but have different categories. The text search
        ' finds both, and the category filter keeps only " A".
        Valor("INSERT INTO clientes (des_cliente, fk_id_cliente_categoria, fk_id_tipo_iva) VALUES (@p0, @p1, 1), (@p2, @p3, 1)", prefijo & " A", categoria, prefijo & " B", NuevaCategoria())
        EnPantalla(Sub()
                       Dim pantalla As frmABMClientes = Abrir(Of frmABMClientes)(Principal.MenuItemABMClientes)
                       pantalla.TxtBuscar.Text = prefijo
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal(2, pantalla.Grilla.RowCount)
                       pantalla.WindowState = FormWindowState.Maximized
                       Pulsar(pantalla.btnClienteCategoria)
                       ' The category is set through the inner ComboBox of the toolbar combo,
                       ' because the value is given as a key.
                       pantalla.cboClientesCategorias.ComboBox.SelectedValue = categoria
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({prefijo & " A"}, Columna(pantalla.Grilla, "Descripción"))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub ImprimeElListadoDeClientesConSuFiltro()
        Dim nombre As String = CStr(Valor("SELECT des_cliente FROM clientes WHERE id_cliente = @p0", NuevoCliente()))
        EnPantalla(Sub()
                       Dim pantalla As frmABMClientes = Abrir(Of frmABMClientes)(Principal.MenuItemABMClientes)
                       pantalla.TxtBuscar.Text = nombre
                       ' This first print keeps the current answer, so the preview opens as a
                       ' child of the main window and is found there.
                       Con(Sub() Pulsar(pantalla.btnImprimir))
                       Dim vista As frmReportesTXT = Principal.MdiChildren.OfType(Of frmReportesTXT).Single()
                       Assert.Contains("Reporte: .\ReportesTXT\ListadoClientes.rpt", vista.VistaPrevia.Text)
                       ' The expected text has "Filtro: " twice, exactly as the report writes it.
                       Assert.Contains("Filtro: Filtro: " & nombre, vista.VistaPrevia.Text)
                       Assert.Contains(nombre, vista.VistaPrevia.Text)
                       vista.Close()
                       ' Answering No to "Mostrar Vista Previa" means no preview form opens. The
                       ' messages are cleared first, so only that question is recorded.
                       Respuesta = DialogResult.No
                       Mensajes.Clear()
                       Con(Sub() Pulsar(pantalla.btnImprimir))
                       Assert.Equal({"Mostrar Vista Previa"}, Mensajes)
                       Assert.Empty(Principal.MdiChildren.OfType(Of frmReportesTXT))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub CategoriasAgregarEditarYEliminarSalvoLaQueEstaEnUso()
        Dim enUso As Long = NuevaCategoria()
        ' Ties the category to a client, so deleting it is refused later.
        Valor("UPDATE clientes SET fk_id_cliente_categoria = @p0 WHERE id_cliente = @p1", enUso, NuevoCliente())
        Dim nombre As String = Unico("Categoria")
        EnPantalla(Sub()
                       ' Created and shown directly instead of through the main menu.
                       Dim pantalla As New frmABMClientesCategorias
                       pantalla.Show()
                       Con(Sub() Pulsar(pantalla.btnAgregar), Sub(f)
                                                                  CType(f, frmAltaEditarClienteCategoria).txtdescripcion.Text = nombre
                                                                  CType(f, frmAltaEditarClienteCategoria).btnAceptar.PerformClick()
                                                              End Sub)
                       ' The new category's key is found by its unique name, because the add form
                       ' does not expose it.
                       Dim idCategoria As Long = CLng(Valor("SELECT id_cliente_categoria FROM clientes_categorias WHERE des_cliente_categoria = @p0", nombre))
                       Elegir(pantalla.Grilla, "ID", idCategoria)
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 CType(f, frmAltaEditarClienteCategoria).txtdescripcion.Text = nombre & " 2"
                                                                 CType(f, frmAltaEditarClienteCategoria).btnAceptar.PerformClick()
                                                             End Sub)
                       Assert.Equal(nombre & " 2", Valor("SELECT des_cliente_categoria FROM clientes_categorias WHERE id_cliente_categoria = @p0", idCategoria))
                       ' The in-use category is refused with its message. The new one is deleted,
                       ' and the two counts confirm which row was removed.
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", enUso)
                       Assert.Equal("La Categoría está relacionada a algun cliente !!", Mensajes.Last())
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", idCategoria)
                       Assert.Equal(0L, Valor("SELECT count(*) FROM clientes_categorias WHERE id_cliente_categoria = @p0", idCategoria))
                       Assert.Equal(1L, Valor("SELECT count(*) FROM clientes_categorias WHERE id_cliente_categoria = @p0", enUso))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub TransportesAgregarEditarYEliminarSalvoElQueEstaEnUso()
        Dim enUso As Long = NuevoTransporte()
        Valor("UPDATE clientes SET fk_id_transporte = @p0 WHERE id_cliente = @p1", enUso, NuevoCliente())
        Dim nombre As String = Unico("Transporte")
        EnPantalla(Sub()
                       Dim pantalla As New frmABMTransportes
                       pantalla.Show()
                       ' Answers No while adding, then sets Yes again before the delete questions
                       ' below, which need Yes to go ahead.
                       Respuesta = DialogResult.No
                       Con(Sub() Pulsar(pantalla.btnAgregar), Sub(f)
                                                                  CType(f, frmAltaEditarTransporte).txtdes_transporte.Text = nombre
                                                                  CType(f, frmAltaEditarTransporte).btnAceptar.PerformClick()
                                                              End Sub)
                       Respuesta = DialogResult.Yes
                       ' A search after the add loads the new transport into the grid before
                       ' Elegir looks for it.
                       Pulsar(pantalla.btnBuscar)
                       Dim idTransporte As Long = CLng(Valor("SELECT id_transporte FROM transportes WHERE des_transporte = @p0", nombre))
                       Elegir(pantalla.Grilla, "ID", idTransporte)
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 CType(f, frmAltaEditarTransporte).txttel_transporte.Text = "555"
                                                                 CType(f, frmAltaEditarTransporte).btnAceptar.PerformClick()
                                                             End Sub)
                       ' Only the phone is changed in the edit, and it is checked straight in the
                       ' table.
                       Assert.Equal("555", Valor("SELECT tel_transporte FROM transportes WHERE id_transporte = @p0", idTransporte))
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", enUso)
                       Assert.Equal("El transporte está relacionado a algun cliente !!", Mensajes.Last())
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", idTransporte)
                       Assert.Equal(0L, Valor("SELECT count(*) FROM transportes WHERE id_transporte = @p0", idTransporte))
                       Assert.Equal(1L, Valor("SELECT count(*) FROM transportes WHERE id_transporte = @p0", enUso))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub CasasDeVentasAgregarEditarYEliminarSalvoLaQueTieneHerramientas()
        Dim nombre As String = Unico("Casa")
        ' A shop linked to an existing tool. Deleting it is expected to be refused.
        Dim conHerramienta As Long = Id("id_casa_de_venta", "INSERT INTO casas_de_ventas (des_casa_de_venta) VALUES (@p0)", Unico("Casa"))
        Valor("UPDATE herramientas SET fk_id_casa_de_venta = @p0 WHERE id_herramienta = @p1", conHerramienta, NuevaHerramienta())
        EnPantalla(Sub()
                       Dim pantalla As frmABMCasas_de_Ventas = Abrir(Of frmABMCasas_de_Ventas)(Principal.MenuItemABMCasas_de_Ventas)
                       Respuesta = DialogResult.No
                       Con(Sub() Pulsar(pantalla.btnAgregar), Sub(f)
                                                                  CType(f, frmAltaEditarCasa_de_Venta).txtdes_casa_de_venta.Text = nombre
                                                                  CType(f, frmAltaEditarCasa_de_Venta).btnAceptar.PerformClick()
                                                              End Sub)
                       Respuesta = DialogResult.Yes
                       pantalla.TxtBuscar.Text = nombre
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({nombre}, Columna(pantalla.Grilla, "Descripción"))
                       Dim idCasa As Long = CLng(Valor("SELECT id_casa_de_venta FROM casas_de_ventas WHERE des_casa_de_venta = @p0", nombre))
                       Elegir(pantalla.Grilla, "ID", idCasa)
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 CType(f, frmAltaEditarCasa_de_Venta).txttel_casa_de_venta.Text = "777"
                                                                 CType(f, frmAltaEditarCasa_de_Venta).btnAceptar.PerformClick()
                                                             End Sub)
                       Assert.Equal("777", Valor("SELECT tel_casa_de_venta FROM casas_de_ventas WHERE id_casa_de_venta = @p0", idCasa))
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", idCasa)
                       Assert.Equal(0L, Valor("SELECT count(*) FROM casas_de_ventas WHERE id_casa_de_venta = @p0", idCasa))
                       ' Clears the text filter and searches again, because the grid still shows
                       ' only the new shop, and the linked shop must be visible before it can be
                       ' selected.
                       pantalla.TxtBuscar.Text = ""
                       Pulsar(pantalla.btnBuscar)
                       ' Cleared so the count below covers only this delete: two messages are
                       ' expected, and no text is compared.
                       Mensajes.Clear()
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", conHerramienta)
                       Assert.Equal(2, Mensajes.Count)
                       Assert.Equal(1L, Valor("SELECT count(*) FROM casas_de_ventas WHERE id_casa_de_venta = @p0", conHerramienta))
                       pantalla.Close()
                   End Sub)
    End Sub

    <Fact>
    Public Sub ModelosAgregarEditarYEliminarConSuCodigoUnico()
        Dim marca As Long = Id("id_herramienta_modelo_marca", "INSERT INTO herramientas_modelos_marcas (des_herramienta_modelo_marca) VALUES (@p0)", Unico("Marca"))
        Dim tipo As Long = Id("id_herramienta_modelo_tipo", "INSERT INTO herramientas_modelos_tipos (des_herramienta_modelo_tipo) VALUES (@p0)", Unico("Tipo"))
        Dim uso As Long = Id("id_herramienta_modelo_uso", "INSERT INTO herramientas_modelos_usos (des_herramienta_modelo_uso) VALUES (@p0)", Unico("Uso"))
        Dim codigo As String = Unico("C")
        ' The model used by a new tool, so deleting it is refused later.
        Dim enUso As Long = CLng(Valor("SELECT fk_id_herramienta_modelo FROM herramientas WHERE id_herramienta = @p0", NuevaHerramienta()))
        EnPantalla(Sub()
                       Dim pantalla As frmABMHerramientasModelos = Abrir(Of frmABMHerramientasModelos)(Principal.MenuItemABMHerramientasModelos)
                       Respuesta = DialogResult.No
                       ' The same fill-in routine is used for both adds. The second add repeats
                       ' the code, which must give the duplicate-code message.
                       Dim llenar As Action(Of Form) = Sub(f)
                                                           Dim alta As frmAltaEditarHerramientaModelo = CType(f, frmAltaEditarHerramientaModelo)
                                                           alta.txtcod_herramienta_modelo.Text = codigo
                                                           alta.txtdes_herramienta_modelo.Text = "Amoladora"
                                                           alta.CboMarcas.SelectedValue = marca
                                                           alta.cboTipos.SelectedValue = tipo
                                                           alta.cboUsos.SelectedValue = uso
                                                           alta.nudGarantia.Value = 6
                                                           alta.txtprecio_neto_herramienta_modelo.Text = "150.5"
                                                           alta.txtporc_iva_herramienta_modelo.Text = "21"
                                                           alta.btnAceptar.PerformClick()
                                                       End Sub
                       Con(Sub() Pulsar(pantalla.btnAgregar), llenar)
                       Con(Sub() Pulsar(pantalla.btnAgregar), llenar)
                       Assert.Equal("El Código que intenta ingresar ya se encuentra cargado !!", Mensajes.Last())
                       ' Looks up the model by every value typed in (warranty 6, net price 150.5,
                       ' IVA 21 and the three catalogue keys). This proves the first add saved all
                       ' of them.
                       Dim idModelo As Long = CLng(Valor("SELECT id_herramienta_modelo FROM herramientas_modelos WHERE cod_herramienta_modelo = @p0 AND garantia_herramienta_modelo = 6 AND precio_neto_herramienta_modelo = 150.5 AND porc_iva_herramienta_modelo = 21 AND fk_id_herramienta_modelo_marca = @p1 AND fk_id_herramienta_modelo_tipo = @p2 AND fk_id_herramienta_modelo_uso = @p3", codigo, marca, tipo, uso))
                       ' Blank search lists every model, so the new one and the in-use one can
                       ' both be selected. Yes is restored for the questions that follow.
                       pantalla.TxtBuscar.Text = ""
                       Pulsar(pantalla.btnBuscar)
                       Respuesta = DialogResult.Yes
                       Elegir(pantalla.Grilla, "ID", idModelo)
                       Con(Sub() Pulsar(pantalla.btnEditar), Sub(f)
                                                                 CType(f, frmAltaEditarHerramientaModelo).txtdes_herramienta_modelo.Text = "Amoladora grande"
                                                                 CType(f, frmAltaEditarHerramientaModelo).btnAceptar.PerformClick()
                                                             End Sub)
                       ' Assert.True is used with the recorded messages joined by "|", so a
                       ' failure shows what the forms reported.
                       Assert.True("Amoladora grande" = CStr(Valor("SELECT des_herramienta_modelo FROM herramientas_modelos WHERE id_herramienta_modelo = @p0", idModelo)), String.Join("|", Mensajes))
                       Mensajes.Clear()
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", enUso)
                       ' The refused delete of the in-use model records two messages. Only their
                       ' number is checked.
                       Assert.Equal(2, Mensajes.Count)
                       Eliminar(pantalla.Grilla, pantalla.btnEliminar, "ID", idModelo)
                       Assert.Equal(0L, Valor("SELECT count(*) FROM herramientas_modelos WHERE id_herramienta_modelo = @p0", idModelo))
                       Assert.Equal(1L, Valor("SELECT count(*) FROM herramientas_modelos WHERE id_herramienta_modelo = @p0", enUso))
                       pantalla.Close()
                   End Sub)
    End Sub

    ''' <summary>
    ''' One catalogue of the model form (brands, types or uses): add, edit, refuse to delete the one
    ''' a model uses, delete another. campo is the catalogue's name in its table and columns.
    ''' </summary>
    Private Sub CatalogoDeModelos(ByVal pantalla As Form, ByVal grilla As DataGridView, ByVal agregar As ToolStripItem, ByVal editar As ToolStripItem,
                                  ByVal botonEliminar As ToolStripItem, ByVal campo As String, ByVal enUsoMensaje As String)
        ' Table and column names are built from campo. For example, "tipo" gives table
        ' herramientas_modelos_tipos and key id_herramienta_modelo_tipo.
        Dim tabla As String = "herramientas_modelos_" & campo & "s"
        ' Creates an entry and a model that points to it, so deleting that entry must be refused
        ' with enUsoMensaje.
        Dim enUso As Long = Id("id_herramienta_modelo_" & campo, "INSERT INTO " & tabla & " (des_herramienta_modelo_" & campo & ") VALUES (@p0)", Unico(campo))
        Valor("INSERT INTO herramientas_modelos (cod_herramienta_modelo, fk_id_herramienta_modelo_" & campo & ") VALUES (@p0, @p1)", Unico("C"), enUso)
        Dim nombre As String = Unico(campo)
        ' Finds the text box and the Aceptar button by name across all nested controls. This lets
        ' one callback serve all three add/edit forms. Single requires exactly one match on each
        ' form.
        Dim escribir As Action(Of Form) = Sub(f)
                                              ' nombre is read when the callback runs, not when it
                                              ' is created. So after nombre gains " editado", the
                                              ' same callback writes the edited name.
                                              CType(f.Controls.Find("txtdescripcion", True).Single(), TextBox).Text = nombre
                                              CType(f.Controls.Find("btnAceptar", True).Single(), Button).PerformClick()
                                          End Sub
        pantalla.Show()
        Con(Sub() Pulsar(agregar), escribir)
        ' The new entry's key is found by its unique name before the name is changed.
        Dim idNuevo As Long = CLng(Valor("SELECT id_herramienta_modelo_" & campo & " FROM " & tabla & " WHERE des_herramienta_modelo_" & campo & " = @p0", nombre))
        nombre &= " editado"
        Elegir(grilla, "ID", idNuevo)
        Con(Sub() Pulsar(editar), escribir)
        Assert.Equal(nombre, Valor("SELECT des_herramienta_modelo_" & campo & " FROM " & tabla & " WHERE id_herramienta_modelo_" & campo & " = @p0", idNuevo))
        ' Cleared so that Last refers to this catalogue's refusal, not to an earlier message.
        Mensajes.Clear()
        Eliminar(grilla, botonEliminar, "ID", enUso)
        Assert.Equal(enUsoMensaje, Mensajes.Last())
        Eliminar(grilla, botonEliminar, "ID", idNuevo)
        Assert.Equal(0L, Valor("SELECT count(*) FROM " & tabla & " WHERE id_herramienta_modelo_" & campo & " = @p0", idNuevo))
        Assert.Equal(1L, Valor("SELECT count(*) FROM " & tabla & " WHERE id_herramienta_modelo_" & campo & " = @p0", enUso))
        pantalla.Close()
    End Sub

    <Fact>
    Public Sub MarcasTiposYUsosDeModeloSalvoLosQueEstanEnUso()
        EnPantalla(Sub()
                       Dim tipos As New frmABMHerramientasModelosTipos
                       ' The three catalogues run one after another in the same EnPantalla. Each
                       ' form is closed by CatalogoDeModelos before the next one opens.
                       CatalogoDeModelos(tipos, tipos.Grilla, tipos.btnAgregar, tipos.btnEditar, tipos.btnEliminar, "tipo",
                                         "El Tipo de Herramienta esta relacionado a alguna Modelo de Herramienta !!")
                       Dim marcas As New frmABMHerramientasModelosMarcas
                       CatalogoDeModelos(marcas, marcas.Grilla, marcas.btnAgregar, marcas.btnEditar, marcas.btnEliminar, "marca",
                                         "La Marca de Herramienta esta relacionado a alguna Modelo de Herramienta !!")
                       Dim usos As New frmABMHerramientasModelosUsos
                       CatalogoDeModelos(usos, usos.Grilla, usos.btnAgregar, usos.btnEditar, usos.btnEliminar, "uso",
                                         "El Uso de Herramienta esta relacionado a alguna Modelo de Herramienta !!")
                   End Sub)
    End Sub

    <Fact>
    Public Sub ListadoDeHerramientasConSusOrdenesYSuDetalle()
        Dim idOrden As Long = NuevaOrden("Reparación")
        ' The second order is then moved onto the first order's tool through max(id_orden). This
        ' relies on the newest order being the one just created, so the tool ends up with two
        ' orders.
        Dim idHerramienta As Long = CLng(Valor("SELECT fk_id_herramienta FROM ordenes WHERE id_orden = @p0", idOrden))
        NuevaOrden("Presupuesto")
        Valor("UPDATE ordenes SET fk_id_herramienta = @p0 WHERE id_orden = (SELECT max(id_orden) FROM ordenes)", idHerramienta)
        EnPantalla(Sub()
                       Dim pantalla As frmListadoHerramientas = Abrir(Of frmListadoHerramientas)(Principal.MenuItemListadoDeHerramientas)
                       pantalla.TxtBuscar.Text = CStr(idHerramienta)
                       Pulsar(pantalla.btnBuscar)
                       ' The first grid column holds the tool ID. The row's cells are searched for
                       ' "2", the count of its orders.
                       Dim fila As DataGridViewRow = pantalla.Grilla.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells(0).Value) = idHerramienta)
                       Assert.Contains("2", fila.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
                       Elegir(pantalla.Grilla, pantalla.Grilla.Columns(0).Name, idHerramienta)
                       Dim ordenes As Integer = 0
                       Dim serie As String = ""
                       Con(Sub() Pulsar(pantalla.btnInfo), Sub(f)
                                                               ' The callback checks the form type, so only the
                                                               ' tool-info form is read.
                                                               If TypeOf f Is ElvoRix.frmInfoHerramienta Then
                                                                   Dim info As ElvoRix.frmInfoHerramienta = CType(f, ElvoRix.frmInfoHerramienta)
                                                                   ordenes = info.Grilla.RowCount
                                                                   serie = info.txtnro_serie.Text
                                                               End If
                                                           End Sub)
                       ' The info form lists both orders of the tool and shows serial "S1".
                       Assert.Equal(2, ordenes)
                       Assert.Equal("S1", serie)
                       Dim detalle As String = ""
                       Con(Sub() Pulsar(pantalla.btnInfo), Sub(f)
                                                               If TypeOf f Is ElvoRix.frmInfoHerramienta Then
                                                                   Dim info As ElvoRix.frmInfoHerramienta = CType(f, ElvoRix.frmInfoHerramienta)
                                                                   Elegir(info.Grilla, info.Grilla.Columns(0).Name, idOrden)
                                                                   ' OnDoubleClick is protected, so it is called
                                                                   ' through reflection to raise the grid's DoubleClick
                                                                   ' on the selected order. The order-detail form that
                                                                   ' opens then reaches the callback's second branch.
                                                                   GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(info.Grilla, {EventArgs.Empty})
                                                               ElseIf TypeOf f Is frmInfoOrden Then
                                                                   detalle = CStr(CType(f, frmInfoOrden).idOrden)
                                                               End If
                                                           End Sub)
                       ' The detail form must be showing the order that was selected in the info
                       ' grid.
                       Assert.Equal(CStr(idOrden), detalle)
                       pantalla.Close()
                   End Sub)
    End Sub

End Class
