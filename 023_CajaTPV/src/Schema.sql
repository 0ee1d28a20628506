CREATE TABLE articulos (
  idArticulo INTEGER PRIMARY KEY AUTOINCREMENT,
  codigo TEXT COLLATE NOCASE,
  codigoBarras TEXT COLLATE NOCASE,
  descripcion TEXT COLLATE NOCASE,
  precio REAL,
  iva REAL,
  recargo REAL,
  idCategoria INTEGER,
  idSeccion INTEGER,
  idProveedor INTEGER,
  stock REAL,
  stockMinimo REAL
);
CREATE TABLE TbProductos (
  NPROD INTEGER PRIMARY KEY,
  EsPeso INTEGER
);
CREATE TABLE secciones (
  idSeccion INTEGER PRIMARY KEY AUTOINCREMENT,
  nombre TEXT COLLATE NOCASE
);
CREATE TABLE proveedores (
  idProveedor INTEGER PRIMARY KEY AUTOINCREMENT,
  nombre TEXT COLLATE NOCASE
);
CREATE TABLE clientes (
  codigo INTEGER PRIMARY KEY,
  nombre TEXT COLLATE NOCASE,
  apellidos TEXT COLLATE NOCASE,
  nif TEXT COLLATE NOCASE,
  idTarifa INTEGER,
  PorDefecto INTEGER
);
CREATE TABLE mpersonal (
  codigo INTEGER PRIMARY KEY,
  nombre TEXT COLLATE NOCASE,
  apellidos TEXT COLLATE NOCASE,
  pw TEXT COLLATE NOCASE,
  categoria TEXT COLLATE NOCASE,
  Activo INTEGER,
  idiomas TEXT COLLATE NOCASE
);
CREATE TABLE fpagos (
  idFormaPago INTEGER PRIMARY KEY,
  Titulo TEXT COLLATE NOCASE,
  Fpago TEXT COLLATE NOCASE,
  imagen TEXT COLLATE NOCASE,
  Totalizar TEXT COLLATE NOCASE,
  Color TEXT COLLATE NOCASE,
  CCosteOrden INTEGER
);
CREATE TABLE Factura_Temp (
  numFactura INTEGER,
  Id_Usuario_Accion TEXT COLLATE NOCASE,
  cliente INTEGER,
  observaciones TEXT COLLATE NOCASE,
  numFacturaReal INTEGER,
  fecha DATETIME,
  descuento REAL,
  Base REAL,
  Iva REAL,
  Recargo REAL
);
CREATE TABLE Detalle_Factura_Temp (
  Id_Detalle_Factura INTEGER,
  linea INTEGER,
  _cod INTEGER,
  cod_art TEXT COLLATE NOCASE,
  Id_Producto INTEGER,
  Descripcion TEXT COLLATE NOCASE,
  Cantidad REAL,
  Precio_Unitario REAL,
  Descuento REAL,
  IVA REAL,
  PrecioIva REAL,
  Total REAL,
  tipo_item TEXT COLLATE NOCASE,
  CodEmpresa TEXT COLLATE NOCASE,
  Id_Usuario_Accion TEXT COLLATE NOCASE,
  codigo TEXT COLLATE NOCASE
);
CREATE TABLE VentaCompartida_Temp (
  Id_Usuario_Accion TEXT COLLATE NOCASE,
  CodEmpleado INTEGER,
  cod_art TEXT COLLATE NOCASE,
  tipo_item TEXT COLLATE NOCASE,
  Importe REAL
);
CREATE TABLE Promociones_Articulo (
  Codigo TEXT COLLATE NOCASE,
  TipoPromocion INTEGER,
  Descuento REAL,
  Cantidad INTEGER,
  Precio REAL
);
CREATE TABLE Ventas (
  numVenta INTEGER,
  numFacturaQueCierraVenta INTEGER,
  esBoleta INTEGER
);
CREATE TABLE FacturasEntregadas (
  numFactura INTEGER,
  numVenta INTEGER,
  dia DATETIME,
  fecha DATETIME,
  formapago INTEGER,
  propina REAL,
  total REAL,
  efectivo REAL,
  tarjeta REAL,
  esBoleta INTEGER,
  cliente INTEGER
);
CREATE TABLE FacturasDetalle (
  numFactura INTEGER,
  esBoleta INTEGER,
  linea INTEGER,
  cod_art TEXT COLLATE NOCASE,
  Descripcion TEXT COLLATE NOCASE,
  Cantidad REAL,
  Precio_Unitario REAL,
  IVA REAL,
  PrecioIva REAL,
  Total REAL,
  tipo_item TEXT COLLATE NOCASE,
  CodEmpresa TEXT COLLATE NOCASE
);
CREATE TABLE Cabecera_Facturas (
  numFactura INTEGER,
  importeFacturaSinIva REAL,
  importeFacturaConIva REAL,
  cliente INTEGER,
  codEmp INTEGER
);
CREATE TABLE Cabecera_Boleta (
  numFactura INTEGER,
  importeFacturaSinIva REAL,
  importeFacturaConIva REAL,
  cliente INTEGER,
  codEmp INTEGER
);
CREATE TABLE Deuda_Del_Cliente (
  numFacturaCuenta INTEGER,
  numFactura INTEGER,
  cliente INTEGER,
  deuda REAL,
  importeFactura REAL,
  esPendiente INTEGER,
  codEmp INTEGER,
  porCuenta TEXT COLLATE NOCASE,
  esBoleta INTEGER,
  deudaAnulada INTEGER
);
CREATE TABLE NumPagoCuenta (
  Identificador TEXT COLLATE NOCASE,
  Id INTEGER
);
CREATE TABLE NumBono (
  Identificador TEXT COLLATE NOCASE,
  Id INTEGER
);
CREATE TABLE TarjetasRegalo (
  numTarjeta TEXT COLLATE NOCASE,
  importe REAL,
  importeRestante REAL,
  fechaVenta TEXT COLLATE NOCASE,
  fechaFinal TEXT COLLATE NOCASE,
  esPendiente INTEGER,
  esAnulada INTEGER,
  formaPago INTEGER,
  cliente INTEGER,
  codEmp INTEGER
);
CREATE TABLE DineroDeposito (
  numDineroDeposito TEXT COLLATE NOCASE,
  importe REAL,
  importeRestante REAL,
  fechaVenta TEXT COLLATE NOCASE,
  fechaFinal TEXT COLLATE NOCASE,
  esPendiente INTEGER,
  esAnulada INTEGER,
  formaPago INTEGER,
  cliente INTEGER,
  codEmp INTEGER
);
CREATE TABLE tpv_tarjetasregalo (
  codigo INTEGER,
  importe REAL,
  fcaduc DATETIME,
  numfactura INTEGER
);
CREATE TABLE tpv_facturas (
  numfactura INTEGER,
  fecha TEXT COLLATE NOCASE,
  hora TEXT COLLATE NOCASE,
  nombre TEXT COLLATE NOCASE
);
CREATE TABLE ValesDescuento (
  NumVale INTEGER,
  NumAbono INTEGER
);
CREATE TABLE VentasModificadas (
  numVenta INTEGER,
  numModificacion INTEGER,
  importe REAL
);
CREATE TABLE CajeroUtilidades (
  Opcion TEXT COLLATE NOCASE,
  Valor TEXT COLLATE NOCASE
);
CREATE TABLE PCs_Tienda (
  Clave TEXT COLLATE NOCASE,
  Valor TEXT COLLATE NOCASE
);
CREATE TABLE DataConfig (
  Clave TEXT COLLATE NOCASE,
  Valor TEXT COLLATE NOCASE
);
CREATE TABLE CierresCajaTurnos (
  idTurno TEXT COLLATE NOCASE,
  fechaHoraApertura DATETIME,
  fechaHoraCierre DATETIME
);
CREATE TABLE ConfiguracionGeneral (
  impuestoIncluido INTEGER
);
CREATE TABLE Configuracion (
  CopiasPorDefecto INTEGER
);
CREATE TABLE abonos (
  numAbono INTEGER
);
