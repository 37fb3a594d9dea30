' One shared instance of each class from the ClasesGestionQuick library, held as public fields of
' a module so that every form and module in the program uses the same objects. Most classes are
' declared in pairs with a singular and a plural name, grouped by regions. Because the fields are
' initialised with New in their declarations, all of them are constructed together the first time
' any member of the module is touched. Whatever state one caller leaves in an instance is seen by
' the next caller, unless someone assigns a fresh New to the field.
Imports System.Windows.Forms


Module mdlDefinicionClases
    ''' <summary>
    ''' Used by mdlSistema, whose getNroSucComprobante and getNroComprobante call its esNumero
    ''' before padding comprobante numbers.
    ''' </summary>
    Public clsUtilidades As New ClasesGestionQuick.clsUtilidades

#Region "Herramientas"

    ''' <summary>
    ''' The field initialisers run inside the module's shared constructor. If any of these
    ''' constructors throws, the first access to any field of this module fails with a
    ''' TypeInitializationException rather than the original error.
    ''' </summary>
    Public clsCasa_de_Venta As New ClasesGestionQuick.clsCasa_de_Venta
    Public clsCasas_de_Ventas As New ClasesGestionQuick.clsCasas_de_Ventas

    Public clsHerramienta As New ClasesGestionQuick.clsHerramienta
    Public clsHerramientas As New ClasesGestionQuick.clsHerramientas

    Public clsHerramienta_Modelo As New ClasesGestionQuick.clsHerramienta_Modelo
    Public clsHerramientas_Modelos As New ClasesGestionQuick.clsHerramientas_Modelos
    Public clsHerramienta_Modelo_Tipo As New ClasesGestionQuick.clsHerramienta_Modelo_Tipo
    Public clsHerramientas_Modelos_Tipos As New ClasesGestionQuick.clsHerramientas_Modelos_Tipos
    Public clsHerramienta_Modelo_Marca As New ClasesGestionQuick.clsHerramienta_Modelo_Marca
    Public clsHerramientas_Modelos_Marcas As New ClasesGestionQuick.clsHerramientas_Modelos_Marcas
    Public clsHerramienta_Modelo_Uso As New ClasesGestionQuick.clsHerramienta_Modelo_Uso
    Public clsHerramientas_Modelos_Usos As New ClasesGestionQuick.clsHerramientas_Modelos_Usos


#End Region

#Region "Ordenes"


    'ITEMS
    Public clsOrden As New ClasesGestionQuick.clsOrden
    ''' <summary>
    ''' Public fields rather than read-only properties, so any code can replace an instance. Other
    ''' callers then see the replacement from that point on.
    ''' </summary>
    Public clsOrdenes As New ClasesGestionQuick.clsOrdenes

    'DETALLE
    Public clsOrden_Item As New ClasesGestionQuick.clsOrden_Item
    Public clsOrdenes_Items As New ClasesGestionQuick.clsOrdenes_Items

    Public clsRepuesto_x_Item As New ClasesGestionQuick.clsRepuesto_x_Item
    Public clsRepuestos_x_Items As New ClasesGestionQuick.clsRepuestos_x_Items

    Public clsOrden_Tarea_x_Item As New ClasesGestionQuick.clsOrden_Tarea_x_Item
    Public clsOrdenes_Tareas_x_Items As New ClasesGestionQuick.clsOrdenes_Tareas_x_Items

    Public clsOrden_Concepto_x_Item As New ClasesGestionQuick.clsOrden_Concepto_x_Item
    Public clsOrdenes_Conceptos_x_Items As New ClasesGestionQuick.clsOrdenes_Conceptos_x_Items

    Public clsOrden_Concepto As New ClasesGestionQuick.clsOrden_Concepto
    Public clsOrdenes_Conceptos As New ClasesGestionQuick.clsOrdenes_Conceptos

    Public clsOrden_Accesorio As New ClasesGestionQuick.clsOrden_Accesorio
    Public clsOrdenes_Accesorios As New ClasesGestionQuick.clsOrdenes_Accesorios

    Public clsOrden_Accesorio_x_Orden As New ClasesGestionQuick.clsOrden_Accesorio_x_Orden
    Public clsOrdenes_Accesorios_x_Ordenes As New ClasesGestionQuick.clsOrdenes_Accesorios_x_Ordenes

    Public clsCliente As New ClasesGestionQuick.clsCliente
    Public clsClientes As New ClasesGestionQuick.clsClientes

    Public clsCliente_Categoria As New ClasesGestionQuick.clsCliente_Categoria
    Public clsClientes_Categorias As New ClasesGestionQuick.clsClientes_Categorias


    Public clsTecnico As New ClasesGestionQuick.clsTecnico
    Public clsTecnicos As New ClasesGestionQuick.clsTecnicos

    Public clsTransporte As New ClasesGestionQuick.clsTransporte
    Public clsTransportes As New ClasesGestionQuick.clsTransportes

    Public clsOrden_Tarea As New ClasesGestionQuick.clsOrden_Tarea
    Public clsOrdenes_Tareas As New ClasesGestionQuick.clsOrdenes_Tareas

    Public clsRepuesto As New ClasesGestionQuick.clsRepuesto
    Public clsRepuestos As New ClasesGestionQuick.clsRepuestos

    Public clsRepuesto_Marca As New ClasesGestionQuick.clsRepuesto_Marca
    Public clsRepuestos_Marcas As New ClasesGestionQuick.clsRepuestos_Marcas


    Public clsRepuesto_en_Pedido As New ClasesGestionQuick.clsRepuesto_en_Pedido
    Public clsRepuestos_en_Pedidos As New ClasesGestionQuick.clsRepuestos_en_Pedidos

    Public clsRepuesto_Pedido As New ClasesGestionQuick.clsRepuesto_Pedido
    Public clsRepuestos_Pedidos As New ClasesGestionQuick.clsRepuestos_Pedidos

    Public clsRepuesto_Ajuste_Stock As New ClasesGestionQuick.clsRepuesto_Ajuste_Stock
    Public clsRepuestos_Ajustes_Stock As New ClasesGestionQuick.clsRepuestos_Ajustes_Stock


#End Region

#Region "Proveedores"

    Public clsProveedor As New ClasesGestionQuick.clsProveedor
    Public clsProveedores As New ClasesGestionQuick.clsProveedores

    Public clsRemito_Compra As New ClasesGestionQuick.clsRemito_Compra
    Public clsRemitos_Compras As New ClasesGestionQuick.clsRemitos_Compras

    ''' <summary>
    ''' In this pair the plural name is declared before the singular one. Declaration order does not
    ''' change how the fields are used.
    ''' </summary>
    Public clsItems_Remitos_Compras As New ClasesGestionQuick.clsItems_Remitos_Compras
    Public clsItem_Remito_Compra As New ClasesGestionQuick.clsItem_Remito_Compra

    Public clsRepuestos_x_Items_Remitos_Compras As New ClasesGestionQuick.clsRepuestos_x_Items_Remitos_Compras
    Public clsRepuesto_x_Item_Remito_Compra As New ClasesGestionQuick.clsRepuesto_x_Item_Remito_Compra

    Public clsConceptos_x_Items_Remitos_Compras As New ClasesGestionQuick.clsConceptos_x_Items_Remitos_Compras
    Public clsConcepto_x_Item_Remito_Compra As New ClasesGestionQuick.clsConcepto_x_Item_Remito_Compra

    Public clsConcepto_Compra As New ClasesGestionQuick.clsConcepto_Compra
    Public clsConceptos_Compras As New ClasesGestionQuick.clsConceptos_Compras

#End Region

#Region "Varios"

    Public clsOperario As New ClasesGestionQuick.clsOperario
    Public clsOperarios As New ClasesGestionQuick.clsOperarios

    ''' <summary>
    ''' Unlike most entries, this one and the others down to the end of the region have no singular
    ''' or plural partner.
    ''' </summary>
    Public clsEstadisticas As New ClasesGestionQuick.clsEstadisticas

    Public clsTiposIVA As New ClasesGestionQuick.clsTiposIVA

    'Clases para Areas
    Public clsAreas As New ClasesGestionQuick.clsAreas
    ''' <summary>
    ''' Plural declared before singular here as well.
    ''' </summary>
    Public clsAreas_x_Operario As New ClasesGestionQuick.clsAreas_x_Operario
    Public clsArea_x_Operario As New ClasesGestionQuick.clsArea_x_Operario

    'Clases para Estados de Ordenes
    Public clsOrdenes_Estados_x_Ordenes As New ClasesGestionQuick.clsOrdenes_Estados_x_Ordenes
    Public clsOrden_Estado_x_Orden As New ClasesGestionQuick.clsOrden_Estado_x_Orden

    Public clsOrden_Estado As New ClasesGestionQuick.clsOrden_Estado
    Public clsOrdenes_Estados As New ClasesGestionQuick.clsOrdenes_Estados

    ''' <summary>
    ''' Only the plural form is declared for this class.
    ''' </summary>
    Public clsOrdenes_Tipos_de_Servicios As New ClasesGestionQuick.clsOrdenes_Tipos_de_Servicios


#End Region

End Module
