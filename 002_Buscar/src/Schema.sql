-- 002_Buscar: the views its searches read over 021's record tables (active rows only), and its own lookups.
CREATE VIEW IF NOT EXISTS BuscarClientes AS SELECT Codigo, Nombre AS Cliente, Apellidos, Telefono, Movil, Email, CodPostal, DNI, FecNac FROM CLIENTES WHERE Status = 1;
CREATE VIEW IF NOT EXISTS tbl_Productos AS SELECT Codigo AS prod_codigo, Nombre AS prod_nombre, Precio AS prod_precio8v, CodBarras AS prod_codigo_E2, CodBarras AS prod_codigo_14a, CodBarras AS prod_codigo_14b, Seccion AS Seccion_id, Marca AS marc_id, Proveedor AS prov_id, Isbn AS prod_isbn, TipoImpuesto AS prod_tipo_imp FROM Productos WHERE Status = 1;
CREATE TABLE IF NOT EXISTS regional (id_regional INTEGER, nombre TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS impuesto (Campo TEXT COLLATE NOCASE, Valor REAL);
CREATE TABLE IF NOT EXISTS producto (x_txt_pago TEXT COLLATE NOCASE, modalidad1 TEXT COLLATE NOCASE, modalidad2 TEXT COLLATE NOCASE, modalidad3 TEXT COLLATE NOCASE, x_txt_producto TEXT COLLATE NOCASE, precio_pvp REAL, x_interno_pp TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS IdentificacionRegional (Local TEXT COLLATE NOCASE);
