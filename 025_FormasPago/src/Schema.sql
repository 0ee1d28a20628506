-- 025_FormasPago: the payment methods (021 lists the deleted ones), shown on the till's panel by colour or by image.
CREATE TABLE IF NOT EXISTS FORMAS_PAGO (Codigo INTEGER, Nombre TEXT COLLATE NOCASE, Color TEXT COLLATE NOCASE, Imagen TEXT COLLATE NOCASE, VerImagen INTEGER DEFAULT 0, Status INTEGER DEFAULT 1);
CREATE TABLE IF NOT EXISTS Configuracion (Disco TEXT COLLATE NOCASE, Procesador TEXT COLLATE NOCASE);
