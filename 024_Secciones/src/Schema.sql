-- 024_Secciones: the sections (021 lists the deleted ones, 002 and the till the active ones), with their colour and place in the panel.
CREATE TABLE IF NOT EXISTS Secciones (Codigo INTEGER, Nombre TEXT COLLATE NOCASE, Color TEXT COLLATE NOCASE, Posicion INTEGER, Status INTEGER DEFAULT 1);
CREATE TABLE IF NOT EXISTS Configuracion (Disco TEXT COLLATE NOCASE, Procesador TEXT COLLATE NOCASE);
