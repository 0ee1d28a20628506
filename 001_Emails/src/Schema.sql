-- 001_Emails: the sender account and the groups that give its mail server.
CREATE TABLE IF NOT EXISTS Email_Envios (usuario TEXT COLLATE NOCASE, password TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS Grupos (Codigo_Grupo TEXT COLLATE NOCASE, Siglas TEXT COLLATE NOCASE);
