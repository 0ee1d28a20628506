CREATE TABLE UsuarioInstalador (
  DiscoDuro TEXT COLLATE NOCASE,
  Procesador TEXT COLLATE NOCASE
);
CREATE TABLE mt_Empresa (
  PrecioCeros BIT,
  Conceptos_Movimientos TEXT COLLATE NOCASE,
  frasesidioma TEXT COLLATE NOCASE
);
CREATE TABLE mt_Migracion (
  Iva INTEGER,
  CosteCero BIT,
  ImporteMinimoVenta REAL
);
CREATE TABLE Conexiones_Prestashop (
  IdConexion INTEGER,
  codigo TEXT COLLATE NOCASE,
  valor TEXT COLLATE NOCASE
);
CREATE TABLE Clientes (
  Idclientes INTEGER,
  CodInternoCliente TEXT COLLATE NOCASE
);
CREATE TABLE mt_Proveedores (
  IdProveedor INTEGER,
  Nombre TEXT COLLATE NOCASE,
  C_Collate TEXT COLLATE NOCASE,
  fondo INTEGER,
  fondoletra TEXT COLLATE NOCASE
);
CREATE TABLE PRODUCTOS (
  REFERENCIA TEXT COLLATE NOCASE,
  COSTE REAL,
  COMPRA REAL,
  PRECIO REAL,
  PV2 REAL,
  CODPROV TEXT COLLATE NOCASE
);
CREATE TABLE articulos_impuestos (
  contador_impuesto INTEGER,
  impuesto_articulo TEXT COLLATE NOCASE,
  porcen_impuesto REAL
);
CREATE TABLE Articulos (
  IdImpuesto INTEGER,
  Iva REAL,
  Recargo REAL,
  Retencion REAL,
  porcen_impuesto REAL
);
