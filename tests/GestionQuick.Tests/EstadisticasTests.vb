Imports GestionQuick

''' <summary>Statistics: each chart and listing, on orders made for the test.</summary>
Public Class EstadisticasTests

    ''' <summary>Clicks each button of a statistics screen and returns the windows it opened.</summary>
    Private Function Pulsarlos(ByVal pantalla As Form, ByVal botones As String()) As List(Of Form)
        Dim abiertas As New List(Of Form)
        For Each nombre As String In botones
            Dim antes As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
            Dim boton As Button = CType(pantalla.Controls.Find(nombre, True).Single(), Button)
            Con(Sub() boton.PerformClick(), Sub(f) abiertas.Add(f))
            Application.DoEvents()
            abiertas.AddRange(Application.OpenForms.Cast(Of Form).Where(Function(f) Not antes.Contains(f)))
        Next
        Return abiertas
    End Function

    Private Sub SinErrores(ByVal abiertas As List(Of Form), ByVal cantidad As Integer)
        Assert.Empty(Mensajes)
        Assert.Equal(cantidad, abiertas.Count)
        For Each f As Form In abiertas
            If TypeOf f Is frmEstadisticasGrafico Then Assert.True(CType(f, frmEstadisticasGrafico).Chart1.Series.Count >= 2, f.Text)
            If f.Visible Then f.Close()
        Next
    End Sub

    Private Sub OrdenesDelMes()
        Dim tecnico As Long = NuevoTecnico()
        For Each servicio As String In {"Reparación", "Presupuesto"}
            Dim idOrden As Long = NuevaOrden(servicio)
            Valor("UPDATE ordenes SET fk_id_tecnico_reparacion = @p0, fk_id_tecnico_presupuesto = @p0, fec_reparado_orden = now(), fec_presupuestado_orden = now(), fec_egreso_orden = now() WHERE id_orden = @p1", tecnico, idOrden)
        Next
    End Sub

    <Fact>
    Public Sub OrdenesGraficosYListados()
        OrdenesDelMes()
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasOrdenes = Abrir(Of frmEstadisticasOrdenes)(Principal.MenuItemEstadisticasOrdenes)
                       SinErrores(Pulsarlos(pantalla, {"btnGraficoIngresa", "btnListadoIngresa", "btnGraficoAgrupadaMes", "btnListadoAgrupadaMes", "btnGraficoAgrupadaDia", "btnListadoAgrupadaDia"}), 6)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TecnicosGraficosYListados()
        OrdenesDelMes()
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasTecnicos = Abrir(Of frmEstadisticasTecnicos)(Principal.MenuItemEstadisticasTecnicos)
                       SinErrores(Pulsarlos(pantalla, {"btnGraficoAgrupadas", "btnListadoAgrupadas", "btnGraficoEvolucion", "btnListadoEvolucion", "btnGraficoHerramientasReparadas"}), 5)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ModelosGraficosYListados()
        OrdenesDelMes()
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasModelosHerramientas = Abrir(Of frmEstadisticasModelosHerramientas)(Principal.MenuItemEstadisticasModelosDeHerramientas)
                       SinErrores(Pulsarlos(pantalla, {"btnGraficoRanking", "btnListadoRanking", "btnGraficoEvolucion", "btnListadoEvolucion"}), 4)
                   End Sub)
    End Sub

    <Fact>
    Public Sub RepuestosGraficoYListado()
        EnPantalla(Sub()
                       Dim pantalla As frmEstadisticasRepuestos = Abrir(Of frmEstadisticasRepuestos)(Principal.MenuItemEstadisticasRepuestos)
                       SinErrores(Pulsarlos(pantalla, {"btnGraficoRanking", "btnListadoRanking"}), 2)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ElListadoParametrizadoBuscaYEliminaUnaOrden()
        Dim idOrden As Long = NuevaOrden("Presupuesto")
        EnPantalla(Sub()
                       Dim pantalla As frmListadoOrdenesParametrizado = Abrir(Of frmListadoOrdenesParametrizado)(Principal.MenuItemListadoOrdenesParametrizado)
                       Pulsar(pantalla.btnIDOrden)
                       pantalla.txtIDOrden.Text = CStr(idOrden)
                       Pulsar(pantalla.btnBuscar)
                       Assert.Equal({CStr(idOrden)}, Columna(pantalla.Grilla, "ID"))
                       Elegir(pantalla.Grilla, "ID", idOrden)
                       Con(Sub() Pulsar(pantalla.btnEliminar))
                       Assert.StartsWith("Está seguro de ELIMINAR la Orden", Mensajes.Single())
                       Assert.Equal(0L, Valor("SELECT count(*) FROM ordenes WHERE id_orden = @p0", idOrden))
                   End Sub)
    End Sub

End Class
