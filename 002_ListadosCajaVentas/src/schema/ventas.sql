-- Sales database (bd / bd_anterior) read and written by Ventas*.vb and Principal.vb.
CREATE TABLE cabecera_factura (
    numero INTEGER,
    fecha DATETIME,
    FechaVenta DATETIME,
    hora DATETIME,
    Hora_Inicio DATETIME,
    camarero TEXT,
    Codigo_Camarero INTEGER,
    Zona_Venta INTEGER,
    mesa INTEGER,
    modoventa INTEGER,
    cliente INTEGER,
    repartidor INTEGER,
    terminal TEXT,
    pago INTEGER,
    total DOUBLE,
    descuento DOUBLE,
    recargo DOUBLE,
    impuesto DOUBLE,
    impuestoincluido BOOLEAN,
    efectivo DOUBLE,
    tarjeta DOUBLE,
    borrar BOOLEAN
);

CREATE TABLE cabecera_boleta (
    numero INTEGER,
    fecha DATETIME,
    FechaVenta DATETIME,
    hora DATETIME,
    Hora_Inicio DATETIME,
    camarero TEXT,
    Codigo_Camarero INTEGER,
    Zona_Venta INTEGER,
    mesa INTEGER,
    modoventa INTEGER,
    cliente INTEGER,
    pago INTEGER,
    total DOUBLE,
    descuento DOUBLE,
    recargo DOUBLE,
    impuesto DOUBLE,
    impuestoincluido BOOLEAN,
    efectivo DOUBLE,
    tarjeta DOUBLE,
    borrar BOOLEAN
);

CREATE TABLE cabecera_factura_temp (
    numero INTEGER,
    camarero TEXT,
    hora DATETIME,
    total DOUBLE
);

CREATE TABLE cabecera_factura_anulaciones (
    numero INTEGER,
    fecha DATETIME,
    hora DATETIME,
    Hora_Inicio DATETIME,
    camarero TEXT,
    mesa INTEGER,
    pago INTEGER,
    total DOUBLE,
    borrar BOOLEAN
);

CREATE TABLE detalle_factura (
    num_factura INTEGER,
    indice INTEGER,
    codigo INTEGER,
    producto TEXT,
    unidades DOUBLE,
    precio DOUBLE,
    precio_unit DOUBLE,
    descuento DOUBLE,
    recargo DOUBLE,
    impuesto DOUBLE,
    tipoImpuesto DOUBLE,
    menu BOOLEAN,
    ProductoDeMenu BOOLEAN,
    codmenu TEXT,
    orden INTEGER,
    borrar BOOLEAN,
    codCamarero INTEGER,
    nombreCamarero TEXT,
    promocion INTEGER,
    unidadespromocion DOUBLE,
    tienda TEXT
);

CREATE TABLE detalle_boleta (
    num_factura INTEGER,
    indice INTEGER,
    codigo INTEGER,
    producto TEXT,
    unidades DOUBLE,
    precio DOUBLE,
    precio_unit DOUBLE,
    descuento DOUBLE,
    recargo DOUBLE,
    impuesto DOUBLE,
    tipoImpuesto DOUBLE,
    menu BOOLEAN,
    ProductoDeMenu BOOLEAN,
    codmenu TEXT,
    orden INTEGER,
    borrar BOOLEAN,
    codCamarero INTEGER,
    nombreCamarero TEXT,
    promocion INTEGER,
    unidadespromocion DOUBLE
);

CREATE TABLE detalle_factura_anulaciones (
    num_factura INTEGER,
    num_facturaorigen INTEGER,
    producto TEXT,
    unidades DOUBLE,
    precio DOUBLE,
    impuesto DOUBLE,
    servido BOOLEAN,
    FechaAnulacion DATETIME,
    nombreCamarero TEXT
);

CREATE TABLE mesas (
    codigo INTEGER,
    NumMesa TEXT
);

CREATE TABLE salones (
    codigo INTEGER,
    nombre TEXT
);

CREATE TABLE clientes (
    codigo INTEGER,
    nombre TEXT,
    apellidos TEXT,
    cif TEXT,
    telefono TEXT,
    movil TEXT,
    poblacion TEXT
);

CREATE TABLE empleados (
    codigo INTEGER,
    nombre TEXT,
    apellidos TEXT
);

CREATE TABLE formapago (
    codigo INTEGER,
    nombre TEXT
);

CREATE TABLE productos (
    codigo INTEGER,
    nombre TEXT,
    descripcion TEXT,
    seccion INTEGER,
    tipoprod INTEGER,
    coste DOUBLE,
    precio DOUBLE,
    iva DOUBLE
);

CREATE TABLE productostextil (
    codigopadre INTEGER,
    codigohijo TEXT,
    coste DOUBLE
);

CREATE TABLE seccion (
    codigo INTEGER,
    nombre TEXT,
    NombreCompleto TEXT,
    coste DOUBLE,
    precio DOUBLE,
    menu BOOLEAN,
    borrar BOOLEAN
);

CREATE TABLE servicios (
    codigo INTEGER,
    seccion INTEGER
);

CREATE TABLE familias (
    codigo INTEGER,
    seccion INTEGER
);

CREATE TABLE Cabecera_pack_spa (
    codigo INTEGER,
    seccion INTEGER
);

CREATE TABLE promociones (
    numero INTEGER,
    descripcion TEXT
);

CREATE TABLE propinas (
    numVenta INTEGER,
    fecha DATETIME,
    importe DOUBLE,
    CodEmpleado INTEGER,
    nomempleado TEXT
);

CREATE TABLE gastos (
    fecha DATETIME,
    hora DATETIME,
    CodigoEmpleado INTEGER,
    importe DOUBLE,
    importe_Decimal DOUBLE,
    motivo TEXT,
    tienda TEXT
);

CREATE TABLE retiradas (
    fecha DATETIME,
    importe DOUBLE,
    tienda TEXT
);

CREATE TABLE cierre_caja (
    fecha DATETIME,
    hora DATETIME,
    nom_empleado TEXT,
    recuento DOUBLE,
    caja DOUBLE,
    tarjeta DOUBLE,
    CajaInicialSiguienteDia DOUBLE
);

CREATE TABLE cocifac (
    numVenta INTEGER,
    numFactura INTEGER,
    fecha DATETIME
);

CREATE TABLE FacturaTipoRepDom (
    NroFactura INTEGER,
    CFC INTEGER,
    tipo INTEGER,
    NroActual INTEGER
);

CREATE TABLE reservas (
    fecha DATETIME,
    hora DATETIME,
    nombre TEXT,
    telefono TEXT,
    mesa TEXT,
    numcomensales INTEGER
);

CREATE TABLE historicostock (
    codigo INTEGER,
    fecha DATETIME,
    tipo INTEGER,
    cantidad DOUBLE
);

CREATE TABLE pedidos (
    cod INTEGER,
    proveedor INTEGER,
    fecha DATETIME
);

CREATE TABLE PedidosDet (
    pedido INTEGER,
    producto INTEGER,
    unidades DOUBLE,
    coste DOUBLE
);

CREATE TABLE proveedores (
    codigo INTEGER,
    nombre TEXT,
    borrar BOOLEAN
);

CREATE TABLE cabecera_Bonos (
    num_factura INTEGER,
    num_sesiones INTEGER
);

CREATE TABLE Vales_descuento (
    num_factura_aplicado INTEGER
);

CREATE TABLE ventas_compartidas (
    num_factura INTEGER,
    cod_detalle INTEGER,
    tipo_venta TEXT,
    cod_empleado INTEGER
);

CREATE TABLE cabecera_pago (
    num_factura INTEGER,
    importe DOUBLE
);

CREATE TABLE detalle_pago (
    num_pago INTEGER,
    fecha DATETIME,
    importe DOUBLE
);

CREATE TABLE cabecera_abono (
    numero INTEGER,
    num_factura INTEGER
);

CREATE TABLE detalle_abono (
    num_abono INTEGER,
    codigo INTEGER,
    precio DOUBLE
);

CREATE TABLE relaciones_Fijas (
    indice TEXT,
    datoa TEXT
);

CREATE TABLE traducciones (
    identificador INTEGER,
    caption TEXT,
    traduccion TEXT
);

CREATE TABLE ConfiguracionRegional (
    bandera TEXT,
    nombre TEXT
);

