-- Main database (appSettings BaseDatos in Familias.exe.config), read through UtilidadesNet.ConexionNet.

-- IdiomasNet.TraducirFormulario: a control whose text is caption shows traduccion.
CREATE TABLE traducciones (
    caption TEXT,
    traduccion TEXT
);

-- frmMenu: the families it lists and shows.
CREATE TABLE Familias (
    N INTEGER,
    Cod_Familia INTEGER,
    codfamilia INTEGER,
    Nombre TEXT,
    Imagen TEXT,
    [Color Boton] INTEGER,
    GrupoImpresora TEXT,
    esComanda BOOLEAN,
    numero_descripcion INTEGER,
    Posicion INTEGER,
    Ocultar_Visualizacion BOOLEAN,
    PVP DOUBLE,
    IVA DOUBLE,
    -- frmMenuFast: the family code it deletes by and the course counts it saves.
    Familia INTEGER,
    Nivel1 INTEGER,
    Nivel2 INTEGER,
    Nivel3 INTEGER,
    NNumResultadosNivel1 INTEGER,
    NNumResultadosNivel2 INTEGER,
    NNumResultadosNivel3 INTEGER,
    DataExport TEXT
);

-- frmMenu: first (Nop 1) and second (Nop 2) course products of a menu family.
CREATE TABLE MenuProductos (
    ID_Familia INTEGER,
    Cod_Producto INTEGER,
    Nop INTEGER,
    Nombre TEXT,
    NombreCorto TEXT,
    Imagen TEXT,
    [Color Boton] INTEGER
);

-- frmMenu: products (third-course list, the product grid).
CREATE TABLE productos (
    CodProducto INTEGER,
    Nombre TEXT,
    day TEXT,
    pvp DOUBLE,
    codFamilias INTEGER,
    ImagenProducto TEXT,
    Color INTEGER,
    menu INTEGER,
    orden_menu INTEGER
);

-- frmMenu: the menu families it saves and the products it adds to a course (Nivel).
CREATE TABLE familias_productos_menu (
    id INTEGER,
    Nombre TEXT,
    Img_producto TEXT,
    Cod_Tecla INTEGER,
    Nivel INTEGER,
    pvp DOUBLE,
    Mostrar_Caja INTEGER,
    Color_letra TEXT,
    Denominacion_numerica INTEGER,
    Mostrar_Numero_producto TEXT,
    Impuesto DOUBLE,
    Tamano_letra INTEGER,
    Posicion_X INTEGER,
    Posicion_Y INTEGER,
    alto INTEGER,
    ancho INTEGER,
    mostrar_img_producto INTEGER
);

-- frmMenu delete: the prices and local type rows of the family.
CREATE TABLE Familias_PVP (
    Familia_Codigo INTEGER
);

CREATE TABLE Producto_TipoLocal (
    Producto_tipo INTEGER
);

-- Tax rates that invoicing accepts (FacturacionElectronicaPV.FuncionesComunes.ComprobarImpuesto, ConnectionChecks).
CREATE TABLE impuestos (
    porcentaje DOUBLE
);

-- frmGenerica: the generic families it creates, modifies and deletes (tabla_principal).
CREATE TABLE familias_restaurante (
    codigo INTEGER,
    descripcion TEXT,
    imagen TEXT,
    precio BOOLEAN,
    posicion INTEGER,
    tarifa TEXT,
    mostrarcaja BOOLEAN,
    codforma_venta INTEGER,
    NUMERICO INTEGER,
    TIPOVENTAFAVORITGENERICO BOOLEAN,
    FUNCION TEXT,
    IMPORTE INTEGER,
    DESCRIPCIONCORTA TEXT,
    DESCRIPCION2 TEXT,
    IVA DOUBLE,
    CARGO DOUBLE,
    CARGASIEMPRE BOOLEAN
);

-- frmGenerica: the product list it shows and its grid of products to add.
CREATE TABLE articulos_local (
    codigo INTEGER,
    descripcion TEXT,
    precio DOUBLE,
    codarticulo INTEGER,
    imagen TEXT,
    color INTEGER
);

-- frmGenerica: the products added to a family and shown in its panel (ID_ITEM is the family code).
CREATE TABLE productos_familia_restaurante (
    ID_ITEM INTEGER,
    producto_bar_codigo_barras INTEGER,
    nivel INTEGER,
    codigo_familia INTEGER
);

-- frmGenerica: the products of a family as its product panel reads them.
CREATE VIEW articulos_familia AS
    SELECT ID_ITEM AS codfamilia, producto_bar_codigo_barras AS codarticulo_folio, nivel, codigo_familia
    FROM productos_familia_restaurante;

-- frmGenerica: the numeric code check when creating a family; its families are the generic ones (GENERICA -1).
CREATE VIEW BUSQUEDAFAMILIAS AS
    SELECT -1 AS GENERICA, NUMERICO FROM familias_restaurante;

-- frmMenuFast: the products of the courses of a menu family (nFamilia the family, Nivel the course 1-3) and the
-- product list it picks from (Codigo, Descripcion).
CREATE TABLE ArticulosWeb (
    nCodigo INTEGER PRIMARY KEY,
    nFamilia INTEGER,
    Codigo INTEGER,
    Nivel INTEGER,
    Descripcion TEXT
);

-- ConnectionChecks.EsNegocioDefinido / EsRestaurante: the business type (RESTAURANTE for a restaurant).
CREATE TABLE Negocio (
    TipoNegocio TEXT
);
