-- Schema of the GestionQuick database: every table and column that the program's SQL reads or
-- writes, with the reference rows that no screen creates. Ids are serial; the program reads new
-- ids back from its inserts. Checks such as "in use" and "repeated" are the program's own.
-- Operators' passwords are bcrypt hashes made with pgcrypto's crypt().

CREATE EXTENSION IF NOT EXISTS pgcrypto;

CREATE TABLE tipos_iva (
    id_tipo_iva bigserial PRIMARY KEY,
    des_tipo_iva text,
    letra_comprobante_venta text,
    tas_gen_iva numeric DEFAULT 0,
    tas_dif_iva numeric DEFAULT 0
);

CREATE TABLE areas (
    id_area bigserial PRIMARY KEY,
    des_area text
);

CREATE TABLE operarios (
    id_operario bigserial PRIMARY KEY,
    des_operario text,
    nombre_usuario text,
    contrasena_usuario text,
    area_operario text
);

CREATE TABLE areas_x_operario (
    id_area_x_operario bigserial PRIMARY KEY,
    fk_id_area bigint,
    fk_id_operario bigint
);

CREATE TABLE tecnicos (
    id_tecnico bigserial PRIMARY KEY,
    cod_tecnico text,
    des_tecnico text,
    habilitado boolean DEFAULT true
);

CREATE TABLE transportes (
    id_transporte bigserial PRIMARY KEY,
    des_transporte text,
    dir_transporte text,
    barrio_transporte text,
    loc_transporte text,
    tel_transporte text
);

CREATE TABLE clientes_categorias (
    id_cliente_categoria bigserial PRIMARY KEY,
    des_cliente_categoria text
);

CREATE TABLE clientes (
    id_cliente bigserial PRIMARY KEY,
    cuit_cliente text,
    des_cliente text,
    dir_cliente text,
    barrio_cliente text,
    mail_cliente text,
    cp_cliente text,
    loc_cliente text,
    prov_cliente text,
    cel_cliente text,
    obs_cliente text,
    ib_cliente text,
    fec_ing_cliente timestamp,
    tel_cliente text,
    cont_cliente text,
    fk_id_transporte bigint,
    fk_id_cliente_categoria bigint,
    fk_id_tipo_iva bigint
);

CREATE TABLE casas_de_ventas (
    id_casa_de_venta bigserial PRIMARY KEY,
    des_casa_de_venta text,
    dir_casa_de_venta text,
    barrio_casa_de_venta text,
    cp_casa_de_venta text,
    loc_casa_de_venta text,
    prov_casa_de_venta text,
    tel_casa_de_venta text
);

CREATE TABLE herramientas_modelos_marcas (
    id_herramienta_modelo_marca bigserial PRIMARY KEY,
    des_herramienta_modelo_marca text
);

CREATE TABLE herramientas_modelos_tipos (
    id_herramienta_modelo_tipo bigserial PRIMARY KEY,
    des_herramienta_modelo_tipo text
);

CREATE TABLE herramientas_modelos_usos (
    id_herramienta_modelo_uso bigserial PRIMARY KEY,
    des_herramienta_modelo_uso text
);

CREATE TABLE herramientas_modelos (
    id_herramienta_modelo bigserial PRIMARY KEY,
    cod_herramienta_modelo text,
    des_herramienta_modelo text,
    garantia_herramienta_modelo numeric DEFAULT 0,
    precio_neto_herramienta_modelo numeric DEFAULT 0,
    porc_iva_herramienta_modelo numeric DEFAULT 0,
    fk_id_herramienta_modelo_tipo bigint,
    fk_id_herramienta_modelo_marca bigint,
    fk_id_herramienta_modelo_uso bigint
);

-- Tools taken in before the system keep their numbers below 20708.
CREATE TABLE herramientas (
    id_herramienta bigserial PRIMARY KEY,
    nro_serie_herramienta text,
    fk_id_herramienta_modelo bigint,
    fec_com_herramienta date,
    fec_fab_herramienta text,
    tipo_herramienta text,
    nro_fac_herramienta text,
    fk_id_casa_de_venta bigint
);
ALTER SEQUENCE herramientas_id_herramienta_seq RESTART WITH 20708;

CREATE TABLE ordenes_estados (
    id_orden_estado bigserial PRIMARY KEY,
    des_orden_estado text,
    inicial boolean DEFAULT false,
    final boolean DEFAULT false
);

CREATE TABLE ordenes_tipos_de_servicios (
    id_orden_tipo_de_servicio bigserial PRIMARY KEY,
    des_orden_tipo_de_servicio text,
    es_reparacion boolean DEFAULT false
);

CREATE TABLE ordenes (
    id_orden bigserial PRIMARY KEY,
    fk_id_herramienta bigint,
    fk_id_cliente bigint,
    fk_id_orden_tipo_de_servicio bigint,
    fk_id_orden_estado bigint,
    fk_id_tecnico_presupuesto bigint,
    fk_id_tecnico_reparacion bigint,
    fec_ingreso_orden timestamp,
    fec_prometido_orden timestamp,
    fec_presupuestado_orden timestamp,
    fec_reparado_orden timestamp,
    fec_egreso_orden timestamp,
    prioridad_orden text,
    des_orden_tipo_de_servicio_inicial text,
    obs_orden text,
    obs_importe text,
    obs_importe_presupuesto text,
    diag_cliente_orden text,
    diag_tecnico_orden text,
    porc_desc_orden numeric DEFAULT 0,
    porc_desc_presupuesto numeric DEFAULT 0,
    imp_senia_orden numeric DEFAULT 0
);

-- An order's own rows go with it.
CREATE TABLE ordenes_estados_x_ordenes (
    id_orden_estado_x_orden bigserial PRIMARY KEY,
    fk_id_orden bigint REFERENCES ordenes ON DELETE CASCADE,
    fk_id_operario bigint,
    fec_orden_estado_x_orden timestamp,
    fk_id_orden_tipo_de_servicio bigint,
    fk_id_orden_estado bigint
);

CREATE TABLE ordenes_accesorios (
    id_orden_accesorio bigserial PRIMARY KEY,
    des_orden_accesorio text
);

CREATE TABLE ordenes_accesorios_x_ordenes (
    id_orden_accesorio_x_orden bigserial PRIMARY KEY,
    fk_id_orden bigint REFERENCES ordenes ON DELETE CASCADE,
    fk_id_orden_accesorio bigint
);

CREATE TABLE ordenes_items (
    id_orden_item bigserial PRIMARY KEY,
    cantidad_orden_item numeric DEFAULT 0,
    porc_iva_orden_item numeric DEFAULT 0,
    precio_neto_orden_item numeric DEFAULT 0,
    es_presupuesto boolean DEFAULT false,
    fk_id_orden bigint REFERENCES ordenes ON DELETE CASCADE
);

CREATE TABLE ordenes_tareas (
    id_orden_tarea bigserial PRIMARY KEY,
    cod_orden_tarea text,
    des_orden_tarea text,
    porc_iva_orden_tarea numeric DEFAULT 0,
    precio_neto_orden_tarea numeric DEFAULT 0
);

CREATE TABLE ordenes_tareas_x_items (
    id_orden_tarea_x_item bigserial PRIMARY KEY,
    fk_id_orden_tarea bigint,
    fk_id_orden_item bigint REFERENCES ordenes_items ON DELETE CASCADE
);

CREATE TABLE ordenes_conceptos (
    id_orden_concepto bigserial PRIMARY KEY,
    des_orden_concepto text
);

CREATE TABLE ordenes_conceptos_x_items (
    id_orden_concepto_x_item bigserial PRIMARY KEY,
    fk_id_orden_item bigint REFERENCES ordenes_items ON DELETE CASCADE,
    fk_id_orden_concepto bigint
);

CREATE TABLE repuestos_marcas (
    id_repuesto_marca bigserial PRIMARY KEY,
    des_repuesto_marca text
);

CREATE TABLE repuestos (
    id_repuesto bigserial PRIMARY KEY,
    cod_repuesto text,
    des_repuesto text,
    costo_neto_repuesto numeric DEFAULT 0,
    precio_neto_repuesto numeric DEFAULT 0,
    porc_iva_repuesto numeric DEFAULT 0,
    fk_id_repuesto_marca bigint,
    ubi_estanteria_repuesto text,
    ubi_fila_repuesto text,
    ubi_columna_repuesto text,
    stock_min_repuesto numeric DEFAULT 0,
    stock_ide_repuesto numeric DEFAULT 0
);

CREATE TABLE repuestos_x_items (
    id_repuesto_x_item bigserial PRIMARY KEY,
    fk_id_repuesto bigint,
    fk_id_orden_item bigint REFERENCES ordenes_items ON DELETE CASCADE
);

CREATE TABLE repuestos_ajustes_stock (
    id_repuesto_ajuste_stock bigserial PRIMARY KEY,
    fec_repuesto_ajuste_stock timestamp,
    can_repuesto_ajuste_stock numeric DEFAULT 0,
    des_repuesto_ajuste_stock text,
    fk_id_operario bigint,
    fk_id_repuesto bigint
);

CREATE TABLE repuestos_pedidos (
    id_repuesto_pedido bigserial PRIMARY KEY,
    fec_repuesto_pedido timestamp,
    des_repuesto_pedido text,
    porc_desc_repuesto_pedido numeric DEFAULT 0,
    fk_id_operario bigint
);

CREATE TABLE repuestos_en_pedidos (
    id_repuesto_en_pedido bigserial PRIMARY KEY,
    fk_id_repuesto bigint,
    can_repuesto numeric DEFAULT 0,
    fec_repuesto_en_pedido timestamp,
    precio_neto_repuesto numeric DEFAULT 0,
    porc_iva_repuesto numeric DEFAULT 0,
    fk_id_repuesto_pedido bigint REFERENCES repuestos_pedidos ON DELETE CASCADE
);

CREATE TABLE proveedores (
    id_proveedor bigserial PRIMARY KEY,
    cuit_proveedor text,
    des_proveedor text,
    nom_fan_proveedor text,
    dir_proveedor text,
    barrio_proveedor text,
    mail_proveedor text,
    cp_proveedor text,
    loc_proveedor text,
    prov_proveedor text,
    cel_proveedor text,
    ib_proveedor text,
    fec_ing_proveedor timestamp,
    tel_proveedor text,
    fk_id_tipo_iva bigint
);

CREATE TABLE remitos_compras (
    id_remito_compra bigserial PRIMARY KEY,
    fec_remito_compra timestamp,
    nro_remito_compra bigint,
    nro_suc_remito_compra bigint,
    obs_remito_compra text,
    estado_remito_compra text,
    fk_id_proveedor bigint
);

-- A purchase note's lines, concepts and part links go with it.
CREATE TABLE items_remitos_compras (
    id_item_remito_compra bigserial PRIMARY KEY,
    can_item_remito_compra numeric DEFAULT 0,
    fk_id_remito_compra bigint REFERENCES remitos_compras ON DELETE CASCADE
);

CREATE TABLE conceptos_compras (
    id_concepto_compra bigserial PRIMARY KEY,
    des_concepto_compra text
);

CREATE TABLE conceptos_x_items_remitos_compras (
    id_concepto_x_item_remito_compra bigserial PRIMARY KEY,
    fk_id_concepto_compra bigint,
    fk_id_item_remito_compra bigint REFERENCES items_remitos_compras ON DELETE CASCADE
);

CREATE TABLE repuestos_x_items_remitos_compras (
    id_repuesto_x_item_remito_compra bigserial PRIMARY KEY,
    fk_id_repuesto bigint,
    fk_id_item_remito_compra bigint REFERENCES items_remitos_compras ON DELETE CASCADE
);

-- Reference rows that no screen creates.
INSERT INTO tipos_iva (des_tipo_iva, letra_comprobante_venta, tas_gen_iva, tas_dif_iva) VALUES
    ('Responsable Inscripto', 'A', 21, 10.5),
    ('Monotributista', 'B', 21, 0),
    ('Consumidor Final', 'B', 21, 0),
    ('Exento', 'B', 0, 0);

INSERT INTO ordenes_estados (des_orden_estado, inicial, final) VALUES
    ('Ingresada', true, false),
    ('En Reparación', false, false),
    ('Presupuestada', false, false),
    ('Reparada', false, true),
    ('Sin Reparación', false, true);

INSERT INTO ordenes_tipos_de_servicios (des_orden_tipo_de_servicio, es_reparacion) VALUES
    ('Presupuesto', false),
    ('Reparación', true),
    ('Garantía', true);

INSERT INTO areas (des_area) VALUES ('ESTADISTICAS');

-- The first operator, to log in with: admin / admin.
INSERT INTO operarios (des_operario, nombre_usuario, contrasena_usuario) VALUES ('Administrador', 'admin', crypt('admin', gen_salt('bf')));
INSERT INTO areas_x_operario (fk_id_area, fk_id_operario) VALUES (1, 1);
