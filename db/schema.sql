-- Pedidos: the tables and the procedure that the program reads. Loaded by db/start.sh into the
-- program's database and the tests' database; loading it again changes nothing.
SET NAMES utf8mb4;

-- Sender and recipient of the carrier order file (frmEntradaPedido.ExportOrderToFile).
CREATE TABLE IF NOT EXISTS Terceros (
  terID INT PRIMARY KEY, citID INT, provID DATE, matrCódigo VARCHAR(25)
);
CREATE TABLE IF NOT EXISTS Clientes (
  cliente INT PRIMARY KEY, refClienteFórmula DATE
);
CREATE TABLE IF NOT EXISTS Marcas (
  marca INT, tercero INT, vig1Codigo INT
);
CREATE TABLE IF NOT EXISTS Vig1 (
  vig1Codigo INT PRIMARY KEY, vig1Referencia VARCHAR(25)
);

-- The route lines of each order, returned by sp_ParametrizacionDeRutas as the file's details.
CREATE TABLE IF NOT EXISTS RutasPedido (
  linea INT AUTO_INCREMENT PRIMARY KEY, pedido BIGINT NOT NULL,
  Nombre VARCHAR(60), Apellidos VARCHAR(60), dircodigopostal VARCHAR(10), matrCódigo VARCHAR(25),
  Candaux INT, peso DECIMAL(10,4)
);
DROP PROCEDURE IF EXISTS sp_ParametrizacionDeRutas;
CREATE PROCEDURE sp_ParametrizacionDeRutas(IN p_pedido BIGINT)
  SELECT Nombre, Apellidos, dircodigopostal, matrCódigo, Candaux, peso
  FROM RutasPedido WHERE pedido = p_pedido ORDER BY linea;

-- Look-ups of the order lines' components (AppCore.AppData).
CREATE TABLE IF NOT EXISTS CodigosFraccion (
  codigo BIGINT, tarifa VARCHAR(20), codigoFraccion VARCHAR(20), PRIMARY KEY (codigo, tarifa)
);
CREATE TABLE IF NOT EXISTS Fracciones (
  fraccion VARCHAR(20), serie VARCHAR(20), descripcion VARCHAR(60), PRIMARY KEY (fraccion, serie)
);

-- The report's rows: the columns of InformesDataSet.
CREATE TABLE IF NOT EXISTS Informes (
  Texto1 VARCHAR(30), Texto2 VARCHAR(30), Texto3 VARCHAR(30), Texto4 VARCHAR(30), Texto5 VARCHAR(30), Texto6 VARCHAR(30),
  Texto7 VARCHAR(30), Texto8 VARCHAR(30), Texto9 VARCHAR(30), Texto10 VARCHAR(30), Texto11 VARCHAR(30), Texto12 VARCHAR(30),
  Texto13 VARCHAR(30), Texto14 VARCHAR(30), Texto15 VARCHAR(30), Texto16 VARCHAR(30), Texto17 VARCHAR(30), Texto18 VARCHAR(30),
  Texto19 VARCHAR(30), Texto20 VARCHAR(30), Numerico1 DOUBLE, Numerico2 DOUBLE, Numerico3 DOUBLE, Numerico4 DOUBLE,
  Numerico5 DOUBLE, Numerico6 DOUBLE, Numerico7 DOUBLE, Numerico8 DOUBLE, Numerico9 DOUBLE, Numerico10 DOUBLE,
  Numerico11 DOUBLE, Numerico12 DOUBLE, Numerico13 DOUBLE, Numerico14 DOUBLE, Numerico15 DOUBLE, Numerico16 DOUBLE,
  Numerico17 DOUBLE, Numerico18 DOUBLE, Numerico19 DOUBLE, Numerico20 DOUBLE, Memo1 VARCHAR(40), Fecha1 DATETIME,
  Fecha2 DATETIME, Fecha3 DATETIME, Fecha4 DATETIME, Fecha5 DATETIME, Numerico21 DOUBLE, Numerico22 DOUBLE,
  Texto21 VARCHAR(30), Texto22 VARCHAR(30), Texto23 VARCHAR(30), Texto24 VARCHAR(30), Texto25 VARCHAR(30), Texto26 VARCHAR(30),
  Texto27 VARCHAR(30), Texto28 VARCHAR(30), Texto29 VARCHAR(30), Texto30 VARCHAR(30), Texto31 VARCHAR(30), Texto32 VARCHAR(30),
  Texto33 VARCHAR(30), Texto34 VARCHAR(30), Texto35 VARCHAR(30), Memo2 VARCHAR(40), Memo3 VARCHAR(40), Memo4 VARCHAR(40),
  Memo5 VARCHAR(40), Entero1 DOUBLE, Entero2 DOUBLE, Entero3 DOUBLE, Doble1 DOUBLE, Doble2 DOUBLE
);
