-- 032_EnvioMensajes: services, message templates, the customers it writes to, and MasterPM.ini's configuracion.
CREATE TABLE IF NOT EXISTS Servicios (id_servicios INTEGER PRIMARY KEY AUTOINCREMENT, nom_serv TEXT COLLATE NOCASE, valor DOUBLE, tiempo INTEGER);
CREATE TABLE IF NOT EXISTS PlantillasMensajes (nombre TEXT COLLATE NOCASE, plantillaMensaje TEXT COLLATE NOCASE, numero INTEGER);
CREATE TABLE IF NOT EXISTS Clientes (CodCliente INTEGER, Nombre TEXT COLLATE NOCASE, Apellidos TEXT COLLATE NOCASE, Movil TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS configuracion (directorio_ficheros TEXT COLLATE NOCASE, procedimientos_almacenados TEXT COLLATE NOCASE);
