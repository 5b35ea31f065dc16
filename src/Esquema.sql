-- JALMETRA: tables and views of one game database. The column order of each table and view is
-- the one the column constants of ModuloGeneral.vb count on (SELECT * positions from 0).

CREATE TABLE Usuarios (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Nombre VARCHAR(100) NOT NULL
);

CREATE TABLE Parametros (
  Campana INT PRIMARY KEY,
  Tasa DOUBLE NOT NULL,
  ValJalmetra DOUBLE NOT NULL,
  Ciclomin INT NOT NULL,
  TimerA INT NOT NULL,
  FinCampana DATETIME NOT NULL,
  Ganador INT NULL
);

CREATE TABLE Desafios (
  id INT AUTO_INCREMENT PRIMARY KEY,
  Codigo VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL,
  Pregunta VARCHAR(255) NOT NULL,
  Respuesta VARCHAR(100) NOT NULL,
  Justificacion VARCHAR(255) NOT NULL DEFAULT '',
  Puntos INT NOT NULL,
  Tipo VARCHAR(20) NOT NULL DEFAULT 'Normal',
  Estado VARCHAR(20) NOT NULL DEFAULT 'abierto',
  Campana INT NOT NULL
);

CREATE TABLE Desafios_Historial (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Desafio INT NOT NULL,
  Usuario INT NOT NULL,
  NumIntento INT NOT NULL,
  Respuesta VARCHAR(100) NOT NULL,
  Resultado VARCHAR(20) NOT NULL,
  Fecha DATETIME NOT NULL
);

CREATE TABLE Puntos (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Usuario INT NOT NULL,
  Cantidad INT NOT NULL,
  Tipo VARCHAR(20) NOT NULL,
  `Descripción` VARCHAR(255) NOT NULL,
  Transaccion INT NOT NULL,
  Desafio INT NOT NULL,
  Campana INT NOT NULL,
  Fecha DATETIME NOT NULL
);

-- One row per account movement; the rows of one entry share FolioTrans. Account 1 is the bank,
-- 7 loans payable, 27 production in process, 31 equity.
CREATE TABLE Transacciones_det (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  FolioTrans INT NOT NULL,
  TrDetCuenta INT NOT NULL,
  TrDetStock INT NOT NULL DEFAULT 0,
  TrDetMonto DOUBLE NOT NULL DEFAULT 0,
  TrDetTipoMov CHAR(1) NOT NULL,
  TrDetDescripcion VARCHAR(255) NOT NULL,
  Fecha DATETIME NOT NULL,
  Licitacion INT NOT NULL DEFAULT 0,
  Campana INT NOT NULL,
  Usuario INT NOT NULL,
  D DOUBLE NOT NULL DEFAULT 0,
  H DOUBLE NOT NULL DEFAULT 0
);

CREATE TABLE Prestamos (
  id INT AUTO_INCREMENT PRIMARY KEY,
  Usuario INT NOT NULL,
  Nombre VARCHAR(100) NOT NULL,
  Monto DOUBLE NOT NULL,
  Cuotas INT NOT NULL,
  Tasa DOUBLE NOT NULL,
  Estado VARCHAR(20) NOT NULL,
  Fecha DATETIME NOT NULL,
  Penaliz DOUBLE NOT NULL DEFAULT 0,
  UserName VARCHAR(100) NOT NULL,
  Campana INT NOT NULL
);

CREATE TABLE Prestamos_Cuotas (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Prestamo INT NOT NULL,
  NumCuota INT NOT NULL,
  Capital DOUBLE NOT NULL,
  Interes DOUBLE NOT NULL,
  MontoCuota DOUBLE NOT NULL,
  Vencimiento DATETIME NOT NULL,
  FechaPago DATETIME NULL,
  Estado VARCHAR(20) NOT NULL,
  Rev INT NOT NULL DEFAULT 0,
  User INT NOT NULL,
  Campana INT NOT NULL
);

-- Tipo 1 is a raw material, 2 a product; Cta_Produccion is the account its production moves.
CREATE TABLE Transables (
  IdTransable INT AUTO_INCREMENT PRIMARY KEY,
  Nombre VARCHAR(100) NOT NULL,
  UMed VARCHAR(20) NOT NULL,
  Tipo INT NOT NULL,
  Cta_Produccion INT NOT NULL
);

-- Estado is 'Inventario' for stock on hand and 'Proceso' for goods in production.
CREATE TABLE Stocks (
  Id INT AUTO_INCREMENT PRIMARY KEY,
  Transable INT NOT NULL,
  Usuario INT NOT NULL,
  Cantidad DOUBLE NOT NULL,
  Campana INT NOT NULL,
  MovCont INT NOT NULL DEFAULT 0,
  Estado VARCHAR(20) NOT NULL,
  Monto DOUBLE NOT NULL DEFAULT 0,
  Fecha DATETIME NOT NULL
);

-- Quantity of each component that one unit of the product takes.
CREATE TABLE Recetas (
  IdReceta INT AUTO_INCREMENT PRIMARY KEY,
  Transable INT NOT NULL,
  Componente INT NOT NULL,
  Cantidad DOUBLE NOT NULL
);

CREATE VIEW RankingPuntos AS
  SELECT Usuario, Campana, SUM(Cantidad) AS TotalPuntos FROM Puntos GROUP BY Usuario, Campana;

CREATE VIEW Patrimonio AS
  SELECT Usuario, Campana, SUM(H) - SUM(D) AS Saldo FROM Transacciones_det
  WHERE TrDetCuenta = 31 GROUP BY Usuario, Campana;

CREATE VIEW PtmosInteg AS
  SELECT c.Prestamo, c.NumCuota, c.MontoCuota, c.Vencimiento, c.User AS Usuario, c.Campana,
    IF(c.Estado = 'pendiente' AND c.Vencimiento < NOW(), 'vencida', c.Estado) AS Estado
  FROM Prestamos_Cuotas c;

CREATE VIEW SaldoInventario AS
  SELECT s.Transable, s.Usuario, s.Campana, t.Nombre, SUM(s.Cantidad) AS Disponible,
    SUM(s.Monto) AS TotalMonto, SUM(s.Monto) / NULLIF(SUM(s.Cantidad), 0) AS ValUnit
  FROM Stocks s JOIN Transables t ON t.IdTransable = s.Transable
  WHERE s.Estado = 'Inventario' GROUP BY s.Transable, s.Usuario, s.Campana, t.Nombre;

CREATE VIEW Recetas_Detx AS
  SELECT r.IdReceta, r.Transable, r.Componente, r.Cantidad, t.Nombre, t.UMed AS Umed
  FROM Recetas r JOIN Transables t ON t.IdTransable = r.Componente;

CREATE VIEW UMedTransable AS
  SELECT IdTransable, UMed FROM Transables;
