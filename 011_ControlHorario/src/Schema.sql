-- 011_ControlHorario: the clockings and observations it writes, the employees it lists (password in Clave; Status as
-- in 021's EMPLEADOS), the workstation (as 002/021) and the language of the main window.
CREATE TABLE IF NOT EXISTS Fichajes (CodEmpleado INTEGER, Fecha DATETIME, Hora TEXT COLLATE NOCASE, Tipo TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS ObservacionesEmpleados (CodEmpleado INTEGER, numObservacion INTEGER, Fecha DATETIME, Hora TEXT COLLATE NOCASE, Observacion TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS EMPLEADOS (Codigo INTEGER, Nombre TEXT COLLATE NOCASE, apellidos TEXT COLLATE NOCASE, Clave TEXT COLLATE NOCASE, Status INTEGER DEFAULT 1);
CREATE TABLE IF NOT EXISTS Equipo (ENTORNO TEXT COLLATE NOCASE, PROCESADOR TEXT COLLATE NOCASE);
CREATE TABLE IF NOT EXISTS NombresFormularios (NomForm TEXT COLLATE NOCASE, V_Idioma TEXT COLLATE NOCASE);
