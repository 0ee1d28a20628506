CREATE TABLE Comprobar_Actualizacion (
  version_actual INTEGER,
  fecha_sig_actualiacion TEXT COLLATE NOCASE,
  reintentos_act INTEGER
);
CREATE TABLE Promociones_Cab (
  Disco_Num TEXT COLLATE NOCASE
);
CREATE TABLE Promociones_Linea (
  Disco_Num TEXT COLLATE NOCASE
);
CREATE TABLE Promociones_Articulo (
  Disco_Num TEXT COLLATE NOCASE
);
