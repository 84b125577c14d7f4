-- Sales projections: the salespeople's monthly forecast per client and article, in litres, and the
-- billed litres they are compared with.
USE cli;

-- Litres billed per client, branch, salesperson and article in each month.
CREATE TABLE VentasFacturadas (
  Id_Empresa VARCHAR(10) NOT NULL,
  Id_Sucursal VARCHAR(10) NOT NULL,
  Id_Cliente VARCHAR(20) NOT NULL,
  Id_Vendedor VARCHAR(10) NOT NULL,
  Articulo VARCHAR(20) NOT NULL,
  Ejercicio INT NOT NULL,
  Periodo INT NOT NULL,
  Litros DECIMAL(14,2) NOT NULL,
  PRIMARY KEY (Id_Empresa, Id_Sucursal, Id_Cliente, Articulo, Ejercicio, Periodo)
);

INSERT INTO Clientes VALUES ('1006', 'LUBRICANTES DE CHIHUAHUA SA', 'LCH060606KL6', 'CUU', 'V001');
-- Every month of last year and this year.
INSERT INTO VentasFacturadas
SELECT '1', f.suc, f.cli, f.vend, f.art, a.y, m.seq, (f.base + m.seq) * f.fc
FROM (SELECT 'MTY' suc, '1001' cli, 'V001' vend, 'A100' art, 19 fc, 10 base UNION ALL SELECT 'MTY', '1001', 'V001', 'A200', 12, 20
      UNION ALL SELECT 'MTY', '1002', 'V001', 'A300', 4, 30 UNION ALL SELECT 'LEO', '1003', 'V002', 'A100', 19, 5
      UNION ALL SELECT 'MID', '1004', 'V003', 'A400', 208, 1) f
CROSS JOIN (SELECT YEAR(CURDATE()) - 1 AS y UNION ALL SELECT YEAR(CURDATE())) a CROSS JOIN seq_1_to_12 m;

USE dorraRio;

-- One projection per salesperson and month. Estatus: 0 en captura, 1 enviado (pendiente de
-- revisión), 2 aprobado por coordinación, 3 finalizado, 5 correcciones. Movements have four
-- digits or more (the review screen takes none shorter than two).
CREATE TABLE Cli_ProyVtas (
  Movimiento INT AUTO_INCREMENT PRIMARY KEY,
  Id_Empresa VARCHAR(10) NOT NULL,
  Id_Vendedor VARCHAR(10) NOT NULL,
  Ejercicio INT NOT NULL,
  Periodo INT NOT NULL,
  Tipo VARCHAR(20) NOT NULL DEFAULT 'VOLUMEN',
  Estatus INT NOT NULL DEFAULT 0,
  Usuario VARCHAR(50) NOT NULL,
  Fecha DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  UNIQUE (Id_Empresa, Id_Vendedor, Ejercicio, Periodo)
) AUTO_INCREMENT = 1000;

-- Its lines per client and article; a client added without articles yet has one line whose
-- Articulo is empty.
CREATE TABLE Cli_ProyVtasxClixArt (
  Movimiento INT NOT NULL,
  Id_Sucursal VARCHAR(10) NOT NULL,
  Id_Cliente VARCHAR(20) NOT NULL,
  Nombre VARCHAR(150) NOT NULL,
  Articulo VARCHAR(20) NOT NULL DEFAULT '',
  Unidad VARCHAR(20) NOT NULL DEFAULT '',
  FC DECIMAL(12,4) NOT NULL DEFAULT 0,
  ProyectadoxUnidad DECIMAL(14,2) NOT NULL DEFAULT 0,
  ProyectadoxLts DECIMAL(14,2) NOT NULL DEFAULT 0,
  Facturado DECIMAL(14,2) NOT NULL DEFAULT 0,
  Edit TINYINT NOT NULL DEFAULT 0,
  Corregir TINYINT NOT NULL DEFAULT 0,
  KEY (Movimiento, Id_Sucursal, Id_Cliente)
);

INSERT INTO AccionesPerfil VALUES (1, 'frmProyeccionVtas', 1, 1, 1, 1), (2, 'frmProyeccionVtas', 1, 1, 1, 0);

DELIMITER $$

CREATE FUNCTION NombreMes(ParIntPeriodo INT) RETURNS VARCHAR(10) DETERMINISTIC
  RETURN ELT(ParIntPeriodo, 'Enero', 'Febrero', 'Marzo', 'Abril', 'Mayo', 'Junio', 'Julio', 'Agosto', 'Septiembre', 'Octubre', 'Noviembre', 'Diciembre')$$

-- The salespeople of the company, after the entry "TODOS" (value "0").
CREATE PROCEDURE CLI_SP_VendedoresProyeccion(IN ParCadEmpresa VARCHAR(10), IN ParCadFiltro VARCHAR(100))
BEGIN
  SELECT '0' AS Id_Vendedor, 'TODOS' AS Nombre
  UNION ALL SELECT * FROM (SELECT Id_Vendedor, Nombre FROM cli.Vendedores
                           WHERE Id_Empresa = ParCadEmpresa AND Activo = 1 AND Nombre LIKE CONCAT('%', ParCadFiltro, '%') ORDER BY Nombre) v;
END$$

-- The projections of a month, of one salesperson or of all ("0").
CREATE PROCEDURE CLI_SP_ProyVtasGrl(IN ParCadVendedor VARCHAR(10), IN ParIntEjercicio INT, IN ParIntPeriodo INT)
BEGIN
  SELECT p.Movimiento, p.Id_Vendedor, v.Nombre AS NomVendedor, p.Ejercicio, NombreMes(p.Periodo) AS Periodo,
         IFNULL(SUM(l.Facturado), 0) AS `Facturado Lts.`, IFNULL(SUM(l.ProyectadoxLts), 0) AS `Proyectado Lts.`, p.Tipo, p.Estatus
  FROM Cli_ProyVtas p JOIN cli.Vendedores v ON v.Id_Vendedor = p.Id_Vendedor LEFT JOIN Cli_ProyVtasxClixArt l ON l.Movimiento = p.Movimiento
  WHERE (ParCadVendedor = '0' OR p.Id_Vendedor = ParCadVendedor) AND p.Ejercicio = ParIntEjercicio AND p.Periodo = ParIntPeriodo
  GROUP BY p.Movimiento, p.Id_Vendedor, v.Nombre, p.Ejercicio, p.Periodo, p.Tipo, p.Estatus
  ORDER BY v.Nombre;
END$$

-- The clients of a projection with their totals; Corr counts the lines to correct.
CREATE PROCEDURE CLI_SP_ProyVtasGrl_1(IN ParIntMovimiento INT)
BEGIN
  SELECT Id_Sucursal, Id_Cliente, MAX(Nombre) AS Nombre, SUM(Facturado) AS `Facturado Lts.`, SUM(ProyectadoxLts) AS `Proyectado Lts.`,
         SUM(Corregir) AS Corr
  FROM Cli_ProyVtasxClixArt WHERE Movimiento = ParIntMovimiento
  GROUP BY Id_Sucursal, Id_Cliente ORDER BY Id_Sucursal, Nombre;
END$$

-- The articles of one client of a projection.
CREATE PROCEDURE CLI_SP_ProyVtasGrl_2(IN ParIntMovimiento INT, IN ParCadCliente VARCHAR(20), IN ParCadSucursal VARCHAR(10))
BEGIN
  SELECT l.Articulo, a.Nombre, a.unidadvta, l.FC AS Factor, l.Facturado, l.ProyectadoxUnidad, l.ProyectadoxLts, l.Corregir AS corregir
  FROM Cli_ProyVtasxClixArt l JOIN alm.Articulos a ON a.Articulo = l.Articulo
  WHERE l.Movimiento = ParIntMovimiento AND l.Id_Cliente = ParCadCliente AND l.Id_Sucursal = ParCadSucursal
  ORDER BY a.Nombre;
END$$

-- Litres billed of the article to the client by the salesperson in the same month of the year
-- before, the figure the projection of that month starts from.
CREATE PROCEDURE CLI_SP_ConsultaFacturado(IN ParCadArticulo VARCHAR(20), IN ParCadVendedor VARCHAR(10), IN ParCadCliente VARCHAR(20),
  IN ParCadSucursal VARCHAR(10), IN ParIntEjercicio INT, IN ParIntPeriodo INT, IN ParCadEmpresa VARCHAR(10))
BEGIN
  SELECT IFNULL(SUM(Litros), 0) FROM cli.VentasFacturadas
  WHERE Articulo = ParCadArticulo AND Id_Vendedor = ParCadVendedor AND Id_Cliente = ParCadCliente AND Id_Sucursal = ParCadSucursal
    AND Ejercicio = ParIntEjercicio - 1 AND Periodo = ParIntPeriodo AND Id_Empresa = ParCadEmpresa;
END$$

-- The automatic projection: one line per client and article the salesperson billed in that
-- month of the year before, projecting the same litres. A second one of the month is refused.
CREATE PROCEDURE CLI_SP_InsertaProyVtas(IN ParCadEmpresa VARCHAR(10), IN ParCadVendedor VARCHAR(10), IN ParIntEjercicio INT,
  IN ParIntPeriodo INT, IN ParCadUsuario VARCHAR(50), OUT ParIntMovimiento INT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  IF EXISTS(SELECT 1 FROM Cli_ProyVtas WHERE Id_Empresa = ParCadEmpresa AND Id_Vendedor = ParCadVendedor
            AND Ejercicio = ParIntEjercicio AND Periodo = ParIntPeriodo) THEN
    SET ParBitOpExitosa = 0, ParCadMsg = 'El vendedor ya tiene proyección en ese periodo.';
    LEAVE proc;
  END IF;
  INSERT INTO Cli_ProyVtas (Id_Empresa, Id_Vendedor, Ejercicio, Periodo, Usuario)
  VALUES (ParCadEmpresa, ParCadVendedor, ParIntEjercicio, ParIntPeriodo, ParCadUsuario);
  SET ParIntMovimiento = LAST_INSERT_ID();
  INSERT INTO Cli_ProyVtasxClixArt (Movimiento, Id_Sucursal, Id_Cliente, Nombre, Articulo, Unidad, FC, ProyectadoxUnidad, ProyectadoxLts, Facturado)
  SELECT ParIntMovimiento, f.Id_Sucursal, f.Id_Cliente, c.Nombre, a.Articulo, a.unidadvta, a.capacidad_operacion,
         ROUND(SUM(f.Litros) / a.capacidad_operacion, 2), SUM(f.Litros), SUM(f.Litros)
  FROM cli.VentasFacturadas f JOIN cli.Clientes c ON c.Id_Cliente = f.Id_Cliente JOIN alm.Articulos a ON a.Articulo = f.Articulo
  WHERE f.Id_Empresa = ParCadEmpresa AND f.Id_Vendedor = ParCadVendedor AND f.Ejercicio = ParIntEjercicio - 1 AND f.Periodo = ParIntPeriodo
  GROUP BY f.Id_Sucursal, f.Id_Cliente, c.Nombre, a.Articulo, a.unidadvta, a.capacidad_operacion;
  SET ParBitOpExitosa = 1, ParCadMsg = '';
END$$

CREATE PROCEDURE CLI_SP_ObtenerMov(IN ParCadVendedor VARCHAR(10), IN ParIntEjercicio INT, IN ParIntPeriodo INT)
BEGIN
  SELECT Movimiento FROM Cli_ProyVtas WHERE Id_Vendedor = ParCadVendedor AND Ejercicio = ParIntEjercicio AND Periodo = ParIntPeriodo;
END$$

-- The branches of the salesperson: their own and their clients'.
CREATE PROCEDURE CLI_SP_SucursalesVendedor(IN ParCadVendedor VARCHAR(10))
BEGIN
  SELECT Id_Sucursal FROM cli.Vendedores WHERE Id_Vendedor = ParCadVendedor
  UNION SELECT Id_Sucursal FROM cli.Clientes WHERE Id_Vendedor = ParCadVendedor
  ORDER BY 1;
END$$

CREATE PROCEDURE CLI_SP_ClientesVendedorSucursal(IN ParCadVendedor VARCHAR(10), IN ParCadSucursal VARCHAR(10))
BEGIN
  SELECT Id_Cliente, Nombre FROM cli.Clientes WHERE Id_Vendedor = ParCadVendedor AND Id_Sucursal = ParCadSucursal ORDER BY Nombre;
END$$

-- A client without articles in the projection; "PROS" is the branch's prospect, client "---PR1".
CREATE PROCEDURE CLI_SP_InsertarNuevoCliProy(IN ParIntMovimiento INT, IN ParCadSucursal VARCHAR(10), IN ParCadCliente VARCHAR(20))
BEGIN
  DECLARE cliente VARCHAR(20) DEFAULT IF(ParCadCliente = 'PROS', '---PR1', ParCadCliente);
  IF EXISTS(SELECT 1 FROM Cli_ProyVtasxClixArt WHERE Movimiento = ParIntMovimiento AND Id_Sucursal = ParCadSucursal AND Id_Cliente = cliente) THEN
    SELECT 'El cliente ya está en la proyección.';
  ELSE
    INSERT INTO Cli_ProyVtasxClixArt (Movimiento, Id_Sucursal, Id_Cliente, Nombre)
    VALUES (ParIntMovimiento, ParCadSucursal, cliente, IFNULL((SELECT Nombre FROM cli.Clientes WHERE Id_Cliente = cliente), 'PROSPECTO'));
    SELECT 'Cliente agregado a la proyección.';
  END IF;
END$$

-- 1 the client's name (of a prospect too), 2 the article's name, 3 its sales unit, 4 its conversion factor.
CREATE PROCEDURE CLI_SP_ObtenerCli_Art_Fac(IN ParCadId VARCHAR(20), IN ParIntOpcion INT)
BEGIN
  SELECT CASE ParIntOpcion WHEN 1 THEN IFNULL((SELECT Nombre FROM cli.Clientes WHERE Id_Cliente = ParCadId), IF(ParCadId = '---PR1', 'PROSPECTO', NULL))
    WHEN 2 THEN (SELECT Nombre FROM alm.Articulos WHERE Articulo = ParCadId)
    WHEN 3 THEN (SELECT unidadvta FROM alm.Articulos WHERE Articulo = ParCadId)
    WHEN 4 THEN (SELECT CAST(capacidad_operacion AS CHAR) FROM alm.Articulos WHERE Articulo = ParCadId) END;
END$$

-- Leaving the clients: 0 sends a projection in capture, 1 sends it again after its corrections;
-- 3 (a client still without projection) leaves it as it is.
CREATE PROCEDURE CLI_SP_ActualizaOperacionAct(IN ParIntOperacion INT, IN ParIntMovimiento INT)
BEGIN
  UPDATE Cli_ProyVtas SET Estatus = CASE WHEN ParIntOperacion = 0 AND Estatus = 0 THEN 1 WHEN ParIntOperacion = 1 AND Estatus = 5 THEN 1 ELSE Estatus END
  WHERE Movimiento = ParIntMovimiento;
END$$

-- The notice of the projection's status to its salesperson.
CREATE PROCEDURE CLI_SP_CorreoProyeccion(IN ParIntMovimiento INT)
BEGIN
  SELECT v.Correo, CONCAT('Proyección de ventas ', p.Movimiento, ': ', e.Estado) AS Asunto,
         CONCAT('La proyección de ventas de ', v.Nombre, ' de ', NombreMes(p.Periodo), ' de ', p.Ejercicio, ' está ', LOWER(e.Estado), '.') AS Mensaje
  FROM Cli_ProyVtas p JOIN cli.Vendedores v ON v.Id_Vendedor = p.Id_Vendedor
  JOIN (SELECT 0 AS Estatus, 'En captura' AS Estado UNION ALL SELECT 1, 'Enviada a revisión' UNION ALL SELECT 2, 'Aprobada por coordinación'
        UNION ALL SELECT 3, 'Aprobada' UNION ALL SELECT 5, 'En correcciones') e ON e.Estatus = p.Estatus
  WHERE p.Movimiento = ParIntMovimiento;
END$$

-- The lines of a table of the program (columns by position: Movimiento, Id_Sucursal, Id_Cliente,
-- Nombre, Articulo, Unidad, FC, projected units, projected litres, billed litres, edit, corregir).
CREATE PROCEDURE CLI_InsertaLineasProy(IN ParTblLineas LONGTEXT)
BEGIN
  INSERT INTO Cli_ProyVtasxClixArt (Movimiento, Id_Sucursal, Id_Cliente, Nombre, Articulo, Unidad, FC, ProyectadoxUnidad, ProyectadoxLts, Facturado, Edit, Corregir)
  SELECT * FROM JSON_TABLE(ParTblLineas, '$[*]' COLUMNS(Movimiento INT PATH '$[0]', Id_Sucursal VARCHAR(10) PATH '$[1]',
    Id_Cliente VARCHAR(20) PATH '$[2]', Nombre VARCHAR(150) PATH '$[3]', Articulo VARCHAR(20) PATH '$[4]', Unidad VARCHAR(20) PATH '$[5]',
    FC DECIMAL(12,4) PATH '$[6]', ProyectadoxUnidad DECIMAL(14,2) PATH '$[7]', ProyectadoxLts DECIMAL(14,2) PATH '$[8]',
    Facturado DECIMAL(14,2) PATH '$[9]', Edit TINYINT PATH '$[10]', Corregir TINYINT PATH '$[11]')) j;
END$$

-- The articles of one client replace theirs; with none left the client stays, without articles.
CREATE PROCEDURE CLI_SP_ActualizarDatosProyCli(IN ParIntMovimiento INT, IN ParCadSucursal VARCHAR(10), IN ParCadCliente VARCHAR(20), IN ParTblLineas LONGTEXT)
BEGIN
  DECLARE nombre VARCHAR(150) DEFAULT (SELECT MAX(Nombre) FROM Cli_ProyVtasxClixArt
                                       WHERE Movimiento = ParIntMovimiento AND Id_Sucursal = ParCadSucursal AND Id_Cliente = ParCadCliente);
  DELETE FROM Cli_ProyVtasxClixArt WHERE Movimiento = ParIntMovimiento AND Id_Sucursal = ParCadSucursal AND Id_Cliente = ParCadCliente;
  CALL CLI_InsertaLineasProy(ParTblLineas);
  IF NOT EXISTS(SELECT 1 FROM Cli_ProyVtasxClixArt WHERE Movimiento = ParIntMovimiento AND Id_Sucursal = ParCadSucursal AND Id_Cliente = ParCadCliente) THEN
    INSERT INTO Cli_ProyVtasxClixArt (Movimiento, Id_Sucursal, Id_Cliente, Nombre) VALUES (ParIntMovimiento, ParCadSucursal, ParCadCliente, nombre);
  END IF;
END$$

-- The lines given replace all the projection's lines.
CREATE PROCEDURE CLI_SP_ActualizarDatosProyCliRev(IN ParIntMovimiento INT, IN ParTblLineas LONGTEXT)
BEGIN
  DELETE FROM Cli_ProyVtasxClixArt WHERE Movimiento = ParIntMovimiento;
  CALL CLI_InsertaLineasProy(ParTblLineas);
END$$

-- The articles of a projection (of one branch, or of all with NULL), with the projection's billed
-- (PromFct) and projected (FTR) litres. A salesperson without projection has the movement "NA".
CREATE PROCEDURE CLI_SP_DetalleProyeccion(IN ParCadMovimiento VARCHAR(20), IN ParCadSucursal VARCHAR(10))
BEGIN
  SELECT l.Id_Sucursal, l.Id_Cliente, l.Nombre AS NombreC, l.Articulo, a.Nombre AS NombreA, a.unidadvta AS Unidad, a.capacidad_operacion,
         l.Facturado AS TotalFacturado, l.ProyectadoxUnidad AS TotalProyectadoxUnidad, l.ProyectadoxLts AS TotalProyectadoxLts,
         l.Movimiento, SUM(l.Facturado) OVER () AS PromFct, SUM(l.ProyectadoxLts) OVER () AS FTR
  FROM Cli_ProyVtasxClixArt l JOIN alm.Articulos a ON a.Articulo = l.Articulo
  WHERE CAST(l.Movimiento AS CHAR) = ParCadMovimiento AND (ParCadSucursal IS NULL OR l.Id_Sucursal = ParCadSucursal)
  ORDER BY l.Id_Sucursal, l.Nombre, a.Nombre;
END$$

-- The articles of the salesperson's projection, for its export.
CREATE PROCEDURE Cli_ObtieneRevisionVend(IN ParCadVendedor VARCHAR(10), IN ParIntMovimiento INT)
BEGIN
  CALL CLI_SP_DetalleProyeccion((SELECT Movimiento FROM Cli_ProyVtas WHERE Movimiento = ParIntMovimiento AND Id_Vendedor = ParCadVendedor), NULL);
END$$

DELIMITER ;
