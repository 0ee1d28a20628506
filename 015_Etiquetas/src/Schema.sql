-- 015_Etiquetas: the table FrmMenu reads in informes.mdb (machine id).
CREATE TABLE IF NOT EXISTS paths (Disco TEXT COLLATE NOCASE, Procesador TEXT COLLATE NOCASE);
