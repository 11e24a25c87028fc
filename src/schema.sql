-- base.mdb: the gym's tables, columns in the order that the grids read them.
CREATE TABLE socios (ID INT PRIMARY KEY, Socio TEXT COLLATE NOCASE, UltimaCuota DATETIME, Estado TEXT COLLATE NOCASE);
CREATE TABLE pagos (ID_Pagos INT PRIMARY KEY, ID_Socio INT, Cuota INT, Fecha DATETIME, Importe INT);
CREATE TABLE ficha (ID INTEGER PRIMARY KEY AUTOINCREMENT, ID_Socio INT, Test TEXT, D TEXT, I TEXT, Observaciones TEXT);
CREATE TABLE USUARIOS (usuario TEXT COLLATE NOCASE, clave TEXT);
INSERT INTO socios (ID, Socio, Estado) VALUES (1, 'SOCIO DE PRUEBA', 'ACTIVO');
