-- Review of the sales projections (accept, reject, pending salespeople, history) and the relation
-- type of each customer with its branch and salesperson.
USE cli;

CREATE TABLE AsignacionTipoCuenta (
  Id_Cliente VARCHAR(20) NOT NULL,
  Sucursal VARCHAR(10) NOT NULL,
  EmpleadoAsesor VARCHAR(10) NOT NULL,
  TipoRelacion VARCHAR(20) NOT NULL,
  FumUsuario VARCHAR(50) NOT NULL,
  Fum DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  PRIMARY KEY (Id_Cliente, Sucursal)
);

DELIMITER $$

-- Accion "Alta" registers the relation of a client of the branch with a salesperson; "Cambio"
-- changes its type. Answers Estatus ("Exito" or "Error") and Mensaje.
CREATE PROCEDURE sp_AsignacionTipoCuenta_ABC(IN Accion VARCHAR(10), IN Id_Cliente VARCHAR(20), IN EmpleadoAsesor VARCHAR(10),
  IN Sucursal VARCHAR(10), IN TipoRelacion VARCHAR(20), IN FumUsuario VARCHAR(50))
BEGIN
  DECLARE existe BOOLEAN DEFAULT EXISTS(SELECT 1 FROM AsignacionTipoCuenta a WHERE a.Id_Cliente = Id_Cliente AND a.Sucursal = Sucursal);
  IF Accion = 'Alta' THEN
    IF NOT EXISTS(SELECT 1 FROM Clientes c WHERE c.Id_Cliente = Id_Cliente AND c.Id_Sucursal = Sucursal) THEN
      SELECT 'Error' AS Estatus, 'El cliente no pertenece a la sucursal.' AS Mensaje;
    ELSEIF NOT EXISTS(SELECT 1 FROM Vendedores v WHERE v.Id_Vendedor = EmpleadoAsesor) THEN
      SELECT 'Error' AS Estatus, 'El vendedor no existe.' AS Mensaje;
    ELSEIF existe THEN
      SELECT 'Error' AS Estatus, 'El cliente ya tiene relación en la sucursal.' AS Mensaje;
    ELSE
      INSERT INTO AsignacionTipoCuenta (Id_Cliente, Sucursal, EmpleadoAsesor, TipoRelacion, FumUsuario)
      VALUES (Id_Cliente, Sucursal, EmpleadoAsesor, TipoRelacion, FumUsuario);
      SELECT 'Exito' AS Estatus, 'Relación registrada.' AS Mensaje;
    END IF;
  ELSEIF Accion = 'Cambio' AND existe THEN
    UPDATE AsignacionTipoCuenta a SET a.TipoRelacion = TipoRelacion, a.FumUsuario = FumUsuario
    WHERE a.Id_Cliente = Id_Cliente AND a.Sucursal = Sucursal;
    SELECT 'Exito' AS Estatus, 'Relación actualizada.' AS Mensaje;
  ELSE
    SELECT 'Error' AS Estatus, 'El cliente no tiene relación en la sucursal.' AS Mensaje;
  END IF;
END$$

DELIMITER ;

USE dorraRio;

DELIMITER $$

-- The projections each review level sees: 1 coordination the sent ones, 2 management the ones
-- approved by coordination, 3 administration both.
CREATE FUNCTION NivelRevisa(ParIntNivel INT, ParIntEstatus INT) RETURNS BOOLEAN DETERMINISTIC
  RETURN (ParIntNivel = 1 AND ParIntEstatus = 1) OR (ParIntNivel = 2 AND ParIntEstatus = 2) OR (ParIntNivel = 3 AND ParIntEstatus IN (1, 2))$$

-- The salespeople whose projection of the month waits for the level (its name on the screen).
CREATE PROCEDURE CLI_SP_VendedoresPorRevisar(IN ParCadEmpresa VARCHAR(10), IN ParCadNivel VARCHAR(20), IN ParIntEjercicio INT, IN ParIntPeriodo INT)
BEGIN
  SELECT p.Id_Vendedor, v.Nombre FROM Cli_ProyVtas p JOIN cli.Vendedores v ON v.Id_Vendedor = p.Id_Vendedor
  WHERE p.Id_Empresa = ParCadEmpresa AND p.Ejercicio = ParIntEjercicio AND p.Periodo = ParIntPeriodo
    AND NivelRevisa(CASE ParCadNivel WHEN 'COORDINADOR' THEN 1 WHEN 'GERENTE' THEN 2 ELSE 3 END, p.Estatus)
  ORDER BY v.Nombre;
END$$

-- The articles of the salesperson's projection of the month, if it waits for the level.
CREATE PROCEDURE Cli_ObtieneRevision(IN ParIntPerfil INT, IN ParCadVendedor VARCHAR(10), IN ParCadEmpresa VARCHAR(10), IN ParIntEjercicio INT, IN ParIntPeriodo INT)
BEGIN
  CALL CLI_SP_DetalleProyeccion((SELECT Movimiento FROM Cli_ProyVtas WHERE Id_Vendedor = ParCadVendedor AND Id_Empresa = ParCadEmpresa
                                 AND Ejercicio = ParIntEjercicio AND Periodo = ParIntPeriodo AND NivelRevisa(ParIntPerfil, Estatus)), NULL);
END$$

-- 1 accepts a projection under review (sent: approved by coordination; approved: final), 2 returns
-- it for corrections. Answers the message.
CREATE PROCEDURE CLI_SP_AceptarProy(IN ParIntMovimiento INT, IN ParIntAccion INT)
BEGIN
  DECLARE actual INT DEFAULT (SELECT Estatus FROM Cli_ProyVtas WHERE Movimiento = ParIntMovimiento);
  IF IFNULL(actual NOT IN (1, 2), TRUE) THEN
    SELECT 'La proyección no está en revisión.';
  ELSE
    UPDATE Cli_ProyVtas SET Estatus = IF(ParIntAccion = 1, actual + 1, 5) WHERE Movimiento = ParIntMovimiento;
    SELECT IF(ParIntAccion <> 1, 'Proyección devuelta para correcciones.', IF(actual = 1, 'Proyección aprobada por coordinación.', 'Proyección aprobada.'));
  END IF;
END$$

-- The active salespeople of the region (0: all) without a projection of next month.
CREATE PROCEDURE CLI_SP_VendedoresSinProyeccion(IN ParIntRegion INT)
BEGIN
  SELECT v.Id_Empresa, v.Id_Sucursal, v.Id_Vendedor, v.Nombre, v.Correo
  FROM cli.Vendedores v JOIN cli.Sucursales s ON s.Id_Sucursal = v.Id_Sucursal JOIN cli.Zonas z ON z.Id_Zona = s.Id_Zona
  WHERE v.Activo = 1 AND (ParIntRegion = 0 OR z.Id_Region = CAST(ParIntRegion AS CHAR))
    AND NOT EXISTS(SELECT 1 FROM Cli_ProyVtas p WHERE p.Id_Vendedor = v.Id_Vendedor
                   AND p.Ejercicio = YEAR(CURDATE() + INTERVAL 1 MONTH) AND p.Periodo = MONTH(CURDATE() + INTERVAL 1 MONTH))
  ORDER BY v.Id_Empresa, v.Id_Sucursal, v.Nombre;
END$$

-- The salespeople of the companies and branches given (none given: all) with their projection of
-- the month and its litres: Movimiento "NA" and Estatus -1 without one; estatus 10 takes every
-- status. Per branch, one row for each branch of the projection's lines.
CREATE PROCEDURE CLI_SP_HistorialProyecciones(IN ParBitPorSucursal BOOLEAN, IN ParIntEjercicio INT, IN ParIntPeriodo INT, IN ParTblEmpresas LONGTEXT,
  IN ParTblSucursales LONGTEXT, IN ParIntEstatus INT, IN ParCadVendedor VARCHAR(10))
BEGIN
  SELECT IFNULL(CAST(p.Movimiento AS CHAR), 'NA') AS Movimiento, v.Id_Empresa AS id_empresa,
         IF(ParBitPorSucursal, IFNULL(l.Id_Sucursal, v.Id_Sucursal), v.Id_Sucursal) AS Sucursal, v.Id_Vendedor AS id_vendedor, v.Nombre AS nombre,
         IFNULL(SUM(l.Facturado), 0) AS Facturado, IFNULL(SUM(l.ProyectadoxLts), 0) AS Proyectado, IFNULL(p.Estatus, -1) AS Estatus
  FROM cli.Vendedores v LEFT JOIN Cli_ProyVtas p ON p.Id_Vendedor = v.Id_Vendedor AND p.Ejercicio = ParIntEjercicio AND p.Periodo = ParIntPeriodo
  LEFT JOIN Cli_ProyVtasxClixArt l ON l.Movimiento = p.Movimiento
  WHERE v.Activo = 1 AND (ParIntEstatus = 10 OR IFNULL(p.Estatus, -1) = ParIntEstatus) AND (ParCadVendedor = '' OR v.Id_Vendedor = ParCadVendedor)
    AND (JSON_LENGTH(ParTblEmpresas) = 0 OR v.Id_Empresa IN (SELECT Campo1 FROM JSON_TABLE(ParTblEmpresas, '$[*]' COLUMNS(Campo1 VARCHAR(20) PATH '$[0]')) e))
    AND (JSON_LENGTH(ParTblSucursales) = 0 OR IF(ParBitPorSucursal, IFNULL(l.Id_Sucursal, v.Id_Sucursal), v.Id_Sucursal)
         IN (SELECT Campo1 FROM JSON_TABLE(ParTblSucursales, '$[*]' COLUMNS(Campo1 VARCHAR(20) PATH '$[0]')) s))
  GROUP BY p.Movimiento, v.Id_Empresa, 3, v.Id_Vendedor, v.Nombre, p.Estatus
  ORDER BY v.Id_Empresa, 3, v.Nombre;
END$$

-- The statuses chosen in the history (Campo1 the projection, Campo2 its status).
CREATE PROCEDURE Cli_ProyVentasActualizarH(IN ParTblEstatus LONGTEXT)
BEGIN
  UPDATE Cli_ProyVtas p JOIN JSON_TABLE(ParTblEstatus, '$[*]' COLUMNS(Campo1 INT PATH '$[0]', Campo2 INT PATH '$[1]')) j ON j.Campo1 = p.Movimiento
  SET p.Estatus = j.Campo2;
END$$

-- The regions (1), zones (2) or branches (3) of the companies listed, under the regions or zones
-- listed (lists of ids separated by commas).
CREATE PROCEDURE CLI_SP_ListaEstructura(IN ParIntNivel INT, IN ParCadEmpresas TEXT, IN ParCadPadres TEXT)
BEGIN
  CASE ParIntNivel
    WHEN 1 THEN SELECT Id_Region FROM cli.Regiones WHERE FIND_IN_SET(Id_Empresa, ParCadEmpresas) ORDER BY 1;
    WHEN 2 THEN SELECT z.Id_Zona FROM cli.Zonas z JOIN cli.Regiones r ON r.Id_Region = z.Id_Region
                WHERE FIND_IN_SET(r.Id_Empresa, ParCadEmpresas) AND FIND_IN_SET(z.Id_Region, ParCadPadres) ORDER BY 1;
    ELSE SELECT Id_Sucursal FROM cli.Sucursales WHERE FIND_IN_SET(Id_Empresa, ParCadEmpresas) AND FIND_IN_SET(Id_Zona, ParCadPadres) ORDER BY 1;
  END CASE;
END$$

CREATE PROCEDURE CLI_SP_SucursalesEmpresa(IN ParCadEmpresa VARCHAR(10))
BEGIN
  SELECT Id_Sucursal FROM cli.Sucursales WHERE Id_Empresa = ParCadEmpresa ORDER BY 1;
END$$

-- The salespeople a client of the branch can be related with: the branch's and the client's own.
CREATE PROCEDURE CLI_SP_VendedoresClienteSucursal(IN ParCadCliente VARCHAR(20), IN ParCadSucursal VARCHAR(10))
BEGIN
  SELECT Id_Vendedor FROM cli.Vendedores WHERE Id_Sucursal = ParCadSucursal AND Activo = 1
  UNION SELECT Id_Vendedor FROM cli.Clientes WHERE Id_Cliente = ParCadCliente
  ORDER BY 1;
END$$

-- The clients whose id or name holds the text, of one branch (NULL: of all).
CREATE PROCEDURE CLI_SP_BuscaClientes(IN ParCadSugerencia VARCHAR(100), IN ParCadSucursal VARCHAR(10))
BEGIN
  SELECT Id_Cliente, Nombre, Id_Sucursal FROM cli.Clientes
  WHERE (Id_Cliente LIKE CONCAT('%', ParCadSugerencia, '%') OR Nombre LIKE CONCAT('%', ParCadSugerencia, '%'))
    AND (ParCadSucursal IS NULL OR Id_Sucursal = ParCadSucursal)
  ORDER BY Nombre;
END$$

-- The registered relation types of the clients whose id or name holds the text.
CREATE PROCEDURE CLI_SP_RelacionesClientes(IN ParCadSugerencia VARCHAR(100))
BEGIN
  SELECT a.Id_Cliente, c.Nombre, a.Sucursal, a.EmpleadoAsesor AS Vendedor, a.TipoRelacion
  FROM cli.AsignacionTipoCuenta a LEFT JOIN cli.Clientes c ON c.Id_Cliente = a.Id_Cliente
  WHERE a.Id_Cliente LIKE CONCAT('%', ParCadSugerencia, '%') OR c.Nombre LIKE CONCAT('%', ParCadSugerencia, '%')
  ORDER BY c.Nombre, a.Sucursal;
END$$

DELIMITER ;
