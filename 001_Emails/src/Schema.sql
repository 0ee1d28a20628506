-- 001_Emails: the sender account, the groups that give its mail server, the customers its mailing list picks addresses
-- from.
CREATE TABLE IF NOT EXISTS Email_Envios (usuario TEXT COLLATE NOCASE, password TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS Grupos (Codigo_Grupo TEXT COLLATE NOCASE, Siglas TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS CLIENTES (Codigo INTEGER, Nombre TEXT COLLATE NOCASE, Apellidos TEXT COLLATE NOCASE, Email TEXT COLLATE NOCASE);
