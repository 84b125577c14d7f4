-- BDP (annual promotion budget): records, periods, categories, subcategories, accounting
-- accounts and exchange rates, with their procedures.
USE bdp;

CREATE TABLE TiposBdp (
  idTipoBdp VARCHAR(10) PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL
);

CREATE TABLE Bdp (
  idBdp INT AUTO_INCREMENT PRIMARY KEY,
  anio INT NOT NULL,
  monto DECIMAL(18,2) NOT NULL,
  diasValidosPrev INT NOT NULL,
  idTipoBdp VARCHAR(10) NOT NULL,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  activo BOOLEAN NOT NULL DEFAULT 0,
  abierto BOOLEAN NOT NULL DEFAULT 0,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE Periodos (
  idPeriodo INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  fechaInicio DATE NOT NULL,
  fechaFin DATE NOT NULL,
  fechaMaximaReclamo DATE NOT NULL,
  finalizado BOOLEAN NOT NULL DEFAULT 0,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  activo BOOLEAN NOT NULL DEFAULT 1,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE Categorias (
  idCategoria INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  nombre VARCHAR(100) NOT NULL,
  pctjeDescuento DECIMAL(5,2) NOT NULL,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  activo BOOLEAN NOT NULL DEFAULT 1,
  fum DATETIME NOT NULL DEFAULT NOW()
);

-- Subcategory keys start apart from category keys: the account screen tells them apart by key.
CREATE TABLE Subcategorias (
  idSubcategoria INT AUTO_INCREMENT PRIMARY KEY,
  idCategoria INT NOT NULL,
  nombre VARCHAR(100) NOT NULL,
  descripcion VARCHAR(2000) NOT NULL,
  aplicaPctjePadre BOOLEAN NOT NULL,
  aplicaPctjePropio BOOLEAN NOT NULL,
  pctjePersonalizado DECIMAL(5,2) NOT NULL DEFAULT 0,
  requiereAnexo BOOLEAN NOT NULL DEFAULT 0,
  requiereJustificacion BOOLEAN NOT NULL DEFAULT 0,
  maxArticulosJustificacion SMALLINT NOT NULL DEFAULT 0,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW(),
  nombreArchivoAnexo VARCHAR(200) NULL,
  extensionAnexo VARCHAR(20) NULL,
  archivoAnexo LONGBLOB NULL,
  usuarioAnexo VARCHAR(50) NULL
) AUTO_INCREMENT = 1001;

CREATE TABLE CuentasContables (
  ctaContable VARCHAR(30) PRIMARY KEY,
  nombre VARCHAR(200) NOT NULL,
  esCargo BOOLEAN NOT NULL
);

CREATE TABLE RelacionCatCtasContables (
  idBdp INT NOT NULL,
  esCategoria BOOLEAN NOT NULL,
  esSubcategoria BOOLEAN NOT NULL,
  idCategoria INT NOT NULL,
  idSubcategoria INT NULL,
  ctaContable VARCHAR(30) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE TiposCambio (
  idTipoCambio INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  tipoCambio DECIMAL(18,4) NOT NULL,
  fechaInicio DATE NOT NULL,
  horaInicio VARCHAR(8) NOT NULL,
  fechaFin DATE NOT NULL,
  horaFin VARCHAR(8) NOT NULL,
  aplicado BOOLEAN NOT NULL DEFAULT 0,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

-- Budget of a BDP per region, category of the region and subcategory of the category; the keys of
-- the levels not reached are 0. Frozen and used amounts belong to the purchase orders.
CREATE TABLE Presupuestos (
  idBdp INT NOT NULL,
  idRegion VARCHAR(10) NOT NULL,
  idCategoria INT NOT NULL DEFAULT 0,
  idSubcategoria INT NOT NULL DEFAULT 0,
  monto DECIMAL(18,2) NOT NULL DEFAULT 0,
  montoCongelado DECIMAL(18,2) NOT NULL DEFAULT 0,
  montoUtilizado DECIMAL(18,2) NOT NULL DEFAULT 0,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW(),
  PRIMARY KEY (idBdp, idRegion, idCategoria, idSubcategoria)
);

-- Each budget row with what its children were given and what it and its descendants froze or used.
CREATE VIEW PresupuestoNodos AS
SELECT p.idBdp, p.idRegion, p.idCategoria, p.idSubcategoria, p.monto,
  (SELECT IFNULL(SUM(h.monto), 0) FROM Presupuestos h
   WHERE h.idBdp = p.idBdp AND h.idRegion = p.idRegion
     AND ((p.idCategoria = 0 AND h.idCategoria <> 0 AND h.idSubcategoria = 0)
       OR (p.idCategoria <> 0 AND p.idSubcategoria = 0 AND h.idCategoria = p.idCategoria AND h.idSubcategoria <> 0))) AS montoAsignadoHijos,
  (SELECT IFNULL(SUM(d.montoCongelado), 0) FROM Presupuestos d
   WHERE d.idBdp = p.idBdp AND d.idRegion = p.idRegion AND (p.idCategoria = 0 OR d.idCategoria = p.idCategoria)
     AND (p.idSubcategoria = 0 OR d.idSubcategoria = p.idSubcategoria)) AS montoCongelado,
  (SELECT IFNULL(SUM(d.montoUtilizado), 0) FROM Presupuestos d
   WHERE d.idBdp = p.idBdp AND d.idRegion = p.idRegion AND (p.idCategoria = 0 OR d.idCategoria = p.idCategoria)
     AND (p.idSubcategoria = 0 OR d.idSubcategoria = p.idSubcategoria)) AS montoUtilizado
FROM Presupuestos p;

INSERT INTO TiposBdp VALUES ('NAC', 'NACIONAL'), ('EXP', 'EXPORTACIÓN');
INSERT INTO CuentasContables VALUES ('6010-001', 'GASTOS DE PROMOCIÓN', 1), ('6010-002', 'PUBLICIDAD', 1),
  ('6010-003', 'MATERIAL PROMOCIONAL', 1), ('2105-001', 'ACREEDORES DIVERSOS', 0);

DELIMITER $$

-- ------------------------------------------------------------------ exchange rates

CREATE PROCEDURE TiposCambioInserta(IN ParCadIdBdp VARCHAR(20), IN ParNumTipoCambio DECIMAL(18,4),
  IN ParDatFechaInicio DATE, IN ParCadHoraInicio VARCHAR(8), IN ParDatFechaFin DATE, IN ParCadHoraFin VARCHAR(8),
  IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  IF ParNumTipoCambio IS NULL OR ParNumTipoCambio <= 0 THEN
    SET ParCadMsg = 'El tipo de cambio debe ser mayor a cero'; LEAVE proc;
  END IF;
  IF ParDatFechaFin < ParDatFechaInicio THEN
    SET ParCadMsg = 'La fecha final no puede ser anterior a la fecha inicial'; LEAVE proc;
  END IF;
  INSERT INTO TiposCambio (idBdp, tipoCambio, fechaInicio, horaInicio, fechaFin, horaFin, usuario)
  VALUES (ParCadIdBdp, ParNumTipoCambio, ParDatFechaInicio, ParCadHoraInicio, ParDatFechaFin, ParCadHoraFin, ParCadUsuario);
  SET ParBitOpExitosa = 1, ParCadMsg = 'Tipo de cambio registrado';
END$$

CREATE PROCEDURE TipoCambioElimina(IN ParIntTipoCambio INT, IN ParCadUsuario VARCHAR(50),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM TiposCambio WHERE idTipoCambio = ParIntTipoCambio) THEN
    SET ParCadMsg = 'No existe el tipo de cambio indicado'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM TiposCambio WHERE idTipoCambio = ParIntTipoCambio AND aplicado = 1) THEN
    SET ParCadMsg = 'No es posible eliminar un tipo de cambio aplicado'; LEAVE proc;
  END IF;
  DELETE FROM TiposCambio WHERE idTipoCambio = ParIntTipoCambio;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Tipo de cambio eliminado por ', ParCadUsuario);
END$$

CREATE PROCEDURE TipoCambioLista(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT idTipoCambio, idBdp, tipoCambio, fechaInicio, horaInicio, fechaFin, horaFin, aplicado, usuario, fum
  FROM TiposCambio WHERE idBdp = ParCadIdBdp ORDER BY fechaInicio, idTipoCambio;
END$$

CREATE PROCEDURE TipoCambioAplica(IN ParIntIdTipoCambio INT, IN ParCadIdBdp VARCHAR(20),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM TiposCambio WHERE idTipoCambio = ParIntIdTipoCambio AND idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'El tipo de cambio no pertenece al BDP indicado'; LEAVE proc;
  END IF;
  UPDATE TiposCambio SET aplicado = (idTipoCambio = ParIntIdTipoCambio), fum = NOW() WHERE idBdp = ParCadIdBdp;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Tipo de cambio aplicado';
END$$

-- ------------------------------------------------------------------ accounting accounts

-- Every category and subcategory of the BDP, each with its accounts; those without an account
-- come once with an empty account (a sample row).
CREATE PROCEDURE RelacionCatCtasContablesDetalle(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT e.esCategoria, e.esSubcategoria, e.idCategoria, e.idSubcategoria,
         IFNULL(r.ctaContable, '') AS ctaContable, IFNULL(cc.esCargo, 0) AS esCargo,
         e.nombreCategoria, e.nombreSubcategoria, IFNULL(cc.nombre, '') AS nombreCuentaContable
  FROM (SELECT 1 AS esCategoria, 0 AS esSubcategoria, c.idCategoria, NULL AS idSubcategoria,
               c.nombre AS nombreCategoria, '' AS nombreSubcategoria, c.idBdp
        FROM Categorias c WHERE c.idBdp = ParCadIdBdp
        UNION ALL
        SELECT 0, 1, c.idCategoria, s.idSubcategoria, c.nombre, s.nombre, c.idBdp
        FROM Categorias c JOIN Subcategorias s ON s.idCategoria = c.idCategoria WHERE c.idBdp = ParCadIdBdp) e
  LEFT JOIN RelacionCatCtasContables r ON r.idBdp = e.idBdp AND r.esCategoria = e.esCategoria
       AND r.idCategoria = e.idCategoria AND IFNULL(r.idSubcategoria, 0) = IFNULL(e.idSubcategoria, 0)
  LEFT JOIN CuentasContables cc ON cc.ctaContable = r.ctaContable
  ORDER BY e.nombreCategoria, e.esSubcategoria, e.nombreSubcategoria, r.ctaContable;
END$$

CREATE PROCEDURE RelacionCatCtasContablesEliminar(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20),
  IN ParCadIdSubcategoria VARCHAR(20), IN ParCadCtaContable VARCHAR(30), IN ParBitEsCategoria BOOLEAN,
  IN ParBitEsSubcategoria BOOLEAN, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp AND abierto = 1) THEN
    SET ParCadMsg = 'El sistema BDP está abierto: no es posible eliminar cuentas contables'; LEAVE proc;
  END IF;
  DELETE FROM RelacionCatCtasContables
  WHERE idBdp = ParCadIdBdp AND idCategoria = ParCadIdCategoria AND ctaContable = ParCadCtaContable
    AND esCategoria = ParBitEsCategoria AND esSubcategoria = ParBitEsSubcategoria
    AND IFNULL(idSubcategoria, 0) = IF(ParBitEsSubcategoria, ParCadIdSubcategoria, 0);
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe la relación indicada'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Relación eliminada';
END$$

CREATE PROCEDURE RelacionCatCtasContablesCrearRelacion(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20),
  IN ParCadIdSubcategoria VARCHAR(20), IN ParCadCuentaContable VARCHAR(30), IN ParBitEsCategoria BOOLEAN,
  IN ParBitEsSubcategoria BOOLEAN, IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE subcategoria INT DEFAULT IF(ParBitEsSubcategoria, ParCadIdSubcategoria, NULL);
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM CuentasContables WHERE ctaContable = ParCadCuentaContable) THEN
    SET ParCadMsg = CONCAT('La cuenta contable ', ParCadCuentaContable, ' no existe en el catálogo'); LEAVE proc;
  END IF;
  IF NOT EXISTS(SELECT 1 FROM Categorias WHERE idCategoria = ParCadIdCategoria AND idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'La categoría no pertenece al BDP indicado'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM RelacionCatCtasContables WHERE idBdp = ParCadIdBdp AND idCategoria = ParCadIdCategoria
            AND IFNULL(idSubcategoria, 0) = IFNULL(subcategoria, 0) AND ctaContable = ParCadCuentaContable) THEN
    SET ParCadMsg = 'La relación con la cuenta contable ya existe'; LEAVE proc;
  END IF;
  INSERT INTO RelacionCatCtasContables (idBdp, esCategoria, esSubcategoria, idCategoria, idSubcategoria, ctaContable, usuario)
  VALUES (ParCadIdBdp, ParBitEsCategoria, ParBitEsSubcategoria, ParCadIdCategoria, subcategoria, ParCadCuentaContable, ParCadUsuario);
  SET ParBitOpExitosa = 1, ParCadMsg = 'Relación creada';
END$$

CREATE PROCEDURE RelacionCatCtasContablesCombo(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT 1 AS esCategoria, 0 AS esSubcategoria, c.idCategoria, NULL AS idSubcategoria,
         c.nombre AS nombreCategoria, '' AS nombreSubcategoria
  FROM Categorias c WHERE c.idBdp = ParCadIdBdp
  UNION ALL
  SELECT 0, 1, c.idCategoria, s.idSubcategoria, c.nombre, s.nombre
  FROM Categorias c JOIN Subcategorias s ON s.idCategoria = c.idCategoria WHERE c.idBdp = ParCadIdBdp
  ORDER BY nombreCategoria, esSubcategoria, nombreSubcategoria;
END$$

-- ------------------------------------------------------------------ BDP records

-- Combo lists: the value in the first column, the text in the second; "-01" is no selection.
CREATE PROCEDURE BdpListaAnios()
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL
  SELECT CAST(a AS CHAR), CAST(a AS CHAR)
  FROM (SELECT YEAR(NOW()) - 2 + n AS a FROM (SELECT 0 AS n UNION SELECT 1 UNION SELECT 2 UNION SELECT 3) x
        UNION SELECT anio FROM Bdp) anios;
END$$

CREATE PROCEDURE BdpEstatus()
BEGIN
  SELECT '-01' AS valor, '-- TODOS --' AS texto UNION ALL SELECT 'ACT', 'ACTIVO' UNION ALL SELECT 'INA', 'INACTIVO';
END$$

CREATE PROCEDURE BdpCatalogoRegistrados()
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL
  SELECT * FROM (SELECT CAST(b.idBdp AS CHAR), CONCAT(b.anio, ' - ', t.descripcion, ' (', b.idBdp, ')', IF(b.activo, ' ACTIVO', ''))
                 FROM Bdp b JOIN TiposBdp t ON t.idTipoBdp = b.idTipoBdp ORDER BY b.anio DESC, b.idBdp) r;
END$$

CREATE PROCEDURE BdpTipos()
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto UNION ALL SELECT idTipoBdp, descripcion FROM TiposBdp;
END$$

CREATE PROCEDURE BdpListaPorAnio(IN ParCadAnio VARCHAR(10), IN ParCadEstatus VARCHAR(10))
BEGIN
  SELECT b.idBdp, b.anio, b.monto, b.diasValidosPrev, b.idTipoBdp, b.usuario, b.activo, b.fum,
         (SELECT COUNT(*) FROM Categorias c WHERE c.idBdp = b.idBdp) AS noCategorias,
         (SELECT COUNT(*) FROM Periodos p WHERE p.idBdp = b.idBdp) AS noPeriodos
  FROM Bdp b
  WHERE b.anio = ParCadAnio
    AND (ParCadEstatus = '-01' OR (ParCadEstatus = 'ACT' AND b.activo = 1) OR (ParCadEstatus = 'INA' AND b.activo = 0))
  ORDER BY b.idBdp;
END$$

CREATE PROCEDURE BdpDetalle(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT anio, monto, diasValidosPrev, idTipoBdp FROM Bdp WHERE idBdp = ParCadIdBdp;
END$$

CREATE PROCEDURE BdpInsertaActualiza(IN ParCadIdBdp VARCHAR(20), IN ParCadAnio VARCHAR(10), IN ParCadMonto VARCHAR(30),
  IN ParCadDiasValidosPrev VARCHAR(10), IN ParCadUsuario VARCHAR(50), IN ParCadEmpresa VARCHAR(10), IN ParCadIdTipoBdp VARCHAR(10),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM TiposBdp WHERE idTipoBdp = ParCadIdTipoBdp) THEN
    SET ParCadMsg = 'El tipo de BDP no existe'; LEAVE proc;
  END IF;
  IF ParCadIdBdp = '' THEN
    INSERT INTO Bdp (anio, monto, diasValidosPrev, idTipoBdp, empresa, usuario)
    VALUES (ParCadAnio, ParCadMonto, ParCadDiasValidosPrev, ParCadIdTipoBdp, ParCadEmpresa, ParCadUsuario);
    SET ParCadMsg = 'Registro de BDP creado';
  ELSE
    UPDATE Bdp SET anio = ParCadAnio, monto = ParCadMonto, diasValidosPrev = ParCadDiasValidosPrev, idTipoBdp = ParCadIdTipoBdp,
                   empresa = ParCadEmpresa, usuario = ParCadUsuario, fum = NOW()
    WHERE idBdp = ParCadIdBdp;
    IF ROW_COUNT() = 0 THEN
      SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
    END IF;
    SET ParCadMsg = 'Registro de BDP modificado';
  END IF;
  SET ParBitOpExitosa = 1;
END$$

CREATE PROCEDURE BdpElimina(IN ParCadIdBdp VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF EXISTS(SELECT 1 FROM Periodos WHERE idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'No es posible eliminar el registro de BDP: ya cuenta con períodos'; LEAVE proc;
  END IF;
  DELETE FROM Bdp WHERE idBdp = ParCadIdBdp;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Registro de BDP eliminado';
END$$

CREATE PROCEDURE BdpActiva(IN ParCadIdBdp VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE anioBdp INT;
  SET ParBitOpExitosa = 0;
  SELECT anio INTO anioBdp FROM Bdp WHERE idBdp = ParCadIdBdp;
  IF anioBdp IS NULL THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  UPDATE Bdp SET activo = (idBdp = ParCadIdBdp), fum = NOW() WHERE anio = anioBdp;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Registro de BDP activado';
END$$

-- ------------------------------------------------------------------ periods

-- Dates as text dd/MM/yyyy: PeriodoController reads them in the es-MX culture.
CREATE PROCEDURE PeriodosCatalogo(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT idPeriodo, DATE_FORMAT(fechaInicio, '%d/%m/%Y') AS fechaInicioPeriodo, DATE_FORMAT(fechaFin, '%d/%m/%Y') AS fechaFinPeriodo,
         DATE_FORMAT(fechaMaximaReclamo, '%d/%m/%Y') AS fechaMaximaReclamo, finalizado AS periodoFinalizado, empresa, usuario, activo,
         DATE_FORMAT(fum, '%d/%m/%Y %H:%i:%s') AS Fum
  FROM Periodos WHERE idBdp = ParCadIdBdp ORDER BY fechaInicio;
END$$

CREATE PROCEDURE PeriodoDetalle(IN ParCadIdPeriodo VARCHAR(20))
BEGIN
  SELECT idBdp AS idBDP, DATE_FORMAT(fechaInicio, '%d/%m/%Y') AS fechaInicioPeriodo, DATE_FORMAT(fechaFin, '%d/%m/%Y') AS fechaFinPeriodo,
         DATE_FORMAT(fechaMaximaReclamo, '%d/%m/%Y') AS fechaMaximaReclamo, finalizado AS periodoFinalizado, empresa, usuario, activo,
         DATE_FORMAT(fum, '%d/%m/%Y %H:%i:%s') AS Fum
  FROM Periodos WHERE idPeriodo = ParCadIdPeriodo;
END$$

CREATE PROCEDURE PeriodoInsertaActualiza(IN ParCadIdPeriodo VARCHAR(20), IN ParCadIdBdp VARCHAR(20), IN ParDatFechaInicio DATE,
  IN ParDatFechaFin DATE, IN ParDatFechaMaximaReclamo DATE, IN ParCadUsuario VARCHAR(50), IN ParCadEmpresa VARCHAR(10),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  IF ParDatFechaFin <= ParDatFechaInicio OR ParDatFechaMaximaReclamo < ParDatFechaFin THEN
    SET ParCadMsg = 'Las fechas del período no son válidas'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM Periodos WHERE idBdp = ParCadIdBdp AND CAST(idPeriodo AS CHAR) <> ParCadIdPeriodo
            AND fechaInicio <= ParDatFechaFin AND fechaFin >= ParDatFechaInicio) THEN
    SET ParCadMsg = 'El período se traslapa con otro período del BDP'; LEAVE proc;
  END IF;
  IF ParCadIdPeriodo = '' THEN
    INSERT INTO Periodos (idBdp, fechaInicio, fechaFin, fechaMaximaReclamo, empresa, usuario)
    VALUES (ParCadIdBdp, ParDatFechaInicio, ParDatFechaFin, ParDatFechaMaximaReclamo, ParCadEmpresa, ParCadUsuario);
    SET ParCadMsg = 'Período registrado';
  ELSE
    UPDATE Periodos SET idBdp = ParCadIdBdp, fechaInicio = ParDatFechaInicio, fechaFin = ParDatFechaFin,
                        fechaMaximaReclamo = ParDatFechaMaximaReclamo, empresa = ParCadEmpresa, usuario = ParCadUsuario, fum = NOW()
    WHERE idPeriodo = ParCadIdPeriodo;
    SET ParCadMsg = 'Período modificado';
  END IF;
  SET ParBitOpExitosa = 1;
END$$

CREATE PROCEDURE PeriodoElimina(IN ParCadIdPeriodo VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  DELETE FROM Periodos WHERE idPeriodo = ParCadIdPeriodo;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe el período indicado'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Período eliminado';
END$$

-- ------------------------------------------------------------------ categories

CREATE PROCEDURE CategoriasCatalogo(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT c.idCategoria AS id, c.nombre, c.pctjeDescuento, c.fum AS Fum,
         (SELECT COUNT(*) FROM Subcategorias s WHERE s.idCategoria = c.idCategoria) AS totalSubcategorias
  FROM Categorias c WHERE c.idBdp = ParCadIdBdp ORDER BY c.nombre;
END$$

CREATE PROCEDURE CategoriaTotalSubcategorias(IN ParCadIdCategoria VARCHAR(20))
BEGIN
  SELECT CAST(COUNT(*) AS INT) AS total FROM Subcategorias WHERE idCategoria = ParCadIdCategoria;
END$$

CREATE PROCEDURE CategoriaDetalle(IN ParCadIdCategoria VARCHAR(20))
BEGIN
  SELECT idBdp AS bdp, nombre, pctjeDescuento AS porcentaje, empresa, usuario, activo FROM Categorias WHERE idCategoria = ParCadIdCategoria;
END$$

CREATE PROCEDURE CategoriaInsertaActualiza(IN ParCadIdCategoria VARCHAR(20), IN ParCadNombre VARCHAR(100), IN ParCadIdBdp VARCHAR(20),
  IN ParNumPorcentaje DECIMAL(5,2), IN ParCadEmpresa VARCHAR(10), IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF EXISTS(SELECT 1 FROM Categorias WHERE idBdp = ParCadIdBdp AND nombre = ParCadNombre AND CAST(idCategoria AS CHAR) <> ParCadIdCategoria) THEN
    SET ParCadMsg = CONCAT('Ya existe la categoría ', ParCadNombre, ' en el BDP'); LEAVE proc;
  END IF;
  IF ParCadIdCategoria = '' THEN
    IF EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp AND abierto = 1) THEN
      SET ParCadMsg = 'El sistema BDP está abierto: no es posible añadir categorías'; LEAVE proc;
    END IF;
    INSERT INTO Categorias (idBdp, nombre, pctjeDescuento, empresa, usuario)
    VALUES (ParCadIdBdp, ParCadNombre, ParNumPorcentaje, ParCadEmpresa, ParCadUsuario);
    SET ParCadMsg = 'Categoría registrada';
  ELSE
    UPDATE Categorias SET nombre = ParCadNombre, pctjeDescuento = ParNumPorcentaje, empresa = ParCadEmpresa,
                          usuario = ParCadUsuario, fum = NOW()
    WHERE idCategoria = ParCadIdCategoria;
    SET ParCadMsg = 'Categoría modificada';
  END IF;
  SET ParBitOpExitosa = 1;
END$$

CREATE PROCEDURE CategoriaElimina(IN ParCadIdCategoria VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  DELETE FROM Subcategorias WHERE idCategoria = ParCadIdCategoria;
  DELETE FROM RelacionCatCtasContables WHERE idCategoria = ParCadIdCategoria;
  DELETE FROM Categorias WHERE idCategoria = ParCadIdCategoria;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe la categoría indicada'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Categoría eliminada';
END$$

-- ------------------------------------------------------------------ subcategories

CREATE PROCEDURE SubcategoriasCatalogo(IN ParCadIdCategoria VARCHAR(20))
BEGIN
  SELECT idSubcategoria, nombre, descripcion, aplicaPctjePadre, aplicaPctjePropio, pctjePersonalizado, usuario, fum AS fecha,
         requiereAnexo, archivoAnexo IS NOT NULL AS anexoCapturado, IFNULL(nombreArchivoAnexo, '') AS nombreArchivoAnexo,
         requiereJustificacion, maxArticulosJustificacion
  FROM Subcategorias WHERE idCategoria = ParCadIdCategoria ORDER BY nombre;
END$$

CREATE PROCEDURE SubcategoriaDetalle(IN ParCadIdSubcategoria VARCHAR(20))
BEGIN
  SELECT idCategoria, nombre, descripcion, aplicaPctjePadre, aplicaPctjePropio, pctjePersonalizado, requiereAnexo,
         requiereJustificacion, maxArticulosJustificacion
  FROM Subcategorias WHERE idSubcategoria = ParCadIdSubcategoria;
END$$

CREATE PROCEDURE SubcategoriaInsertaActualiza(IN ParCadIdSubcategoria VARCHAR(20), IN ParCadIdCategoria VARCHAR(20), IN ParCadNombre VARCHAR(100),
  IN ParCadDescripcion VARCHAR(2000), IN ParBitAplicaPctjePadre BOOLEAN, IN ParBitAplicaPctjePropio BOOLEAN, IN ParNumPctjeReembolso DECIMAL(5,2),
  IN ParBitRequiereAnexo BOOLEAN, IN ParCadIdEmpresa VARCHAR(10), IN ParCadUsuario VARCHAR(50), IN ParBitRequiereJustificacion BOOLEAN,
  IN ParIntMaxArticulosJustificacion SMALLINT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF ParBitAplicaPctjePadre = ParBitAplicaPctjePropio THEN
    SET ParCadMsg = 'Indique si la subcategoría aplica el porcentaje de la categoría o uno personalizado'; LEAVE proc;
  END IF;
  IF ParBitAplicaPctjePropio AND (ParNumPctjeReembolso <= 0 OR ParNumPctjeReembolso > 100) THEN
    SET ParCadMsg = 'El porcentaje de reembolso debe estar entre 0.1 y 100'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM Subcategorias WHERE idCategoria = ParCadIdCategoria AND nombre = ParCadNombre AND CAST(idSubcategoria AS CHAR) <> ParCadIdSubcategoria) THEN
    SET ParCadMsg = CONCAT('Ya existe la subcategoría ', ParCadNombre, ' en la categoría'); LEAVE proc;
  END IF;
  IF ParCadIdSubcategoria = '' THEN
    IF EXISTS(SELECT 1 FROM Bdp b JOIN Categorias c ON c.idBdp = b.idBdp WHERE c.idCategoria = ParCadIdCategoria AND b.abierto = 1) THEN
      SET ParCadMsg = 'El sistema BDP está abierto: no es posible añadir subcategorías'; LEAVE proc;
    END IF;
    INSERT INTO Subcategorias (idCategoria, nombre, descripcion, aplicaPctjePadre, aplicaPctjePropio, pctjePersonalizado, requiereAnexo,
                               requiereJustificacion, maxArticulosJustificacion, empresa, usuario)
    VALUES (ParCadIdCategoria, ParCadNombre, ParCadDescripcion, ParBitAplicaPctjePadre, ParBitAplicaPctjePropio, ParNumPctjeReembolso,
            ParBitRequiereAnexo, ParBitRequiereJustificacion, ParIntMaxArticulosJustificacion, ParCadIdEmpresa, ParCadUsuario);
    SET ParCadMsg = 'Subcategoría registrada';
  ELSE
    UPDATE Subcategorias SET idCategoria = ParCadIdCategoria, nombre = ParCadNombre, descripcion = ParCadDescripcion,
      aplicaPctjePadre = ParBitAplicaPctjePadre, aplicaPctjePropio = ParBitAplicaPctjePropio, pctjePersonalizado = ParNumPctjeReembolso,
      requiereAnexo = ParBitRequiereAnexo, requiereJustificacion = ParBitRequiereJustificacion,
      maxArticulosJustificacion = ParIntMaxArticulosJustificacion, empresa = ParCadIdEmpresa, usuario = ParCadUsuario, fum = NOW()
    WHERE idSubcategoria = ParCadIdSubcategoria;
    SET ParCadMsg = 'Subcategoría modificada';
  END IF;
  SET ParBitOpExitosa = 1;
END$$

CREATE PROCEDURE SubcategoriaElimina(IN ParCadIdSubcategoria VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  DELETE FROM RelacionCatCtasContables WHERE idSubcategoria = ParCadIdSubcategoria;
  DELETE FROM Subcategorias WHERE idSubcategoria = ParCadIdSubcategoria;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe la subcategoría indicada'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Subcategoría eliminada';
END$$

-- Dialog filters: set 0 for the subcategory attachments, set 1 for the purchase-request attachments.
CREATE PROCEDURE AnexosFiltros()
BEGIN
  SELECT 'Documentos (*.pdf;*.doc;*.docx;*.xls;*.xlsx;*.ppt;*.pptx)|*.pdf;*.doc;*.docx;*.xls;*.xlsx;*.ppt;*.pptx|Imágenes (*.jpg;*.jpeg;*.png)|*.jpg;*.jpeg;*.png|Todos los archivos (*.*)|*.*' AS filtro;
  SELECT 'Documentos e imágenes (*.pdf;*.doc;*.docx;*.xls;*.xlsx;*.jpg;*.jpeg;*.png)|*.pdf;*.doc;*.docx;*.xls;*.xlsx;*.jpg;*.jpeg;*.png|Todos los archivos (*.*)|*.*' AS filtro;
END$$

CREATE PROCEDURE SubcategoriaAnexoGuarda(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20), IN ParCadIdSubcategoria VARCHAR(20),
  IN ParCadNombreArchivo VARCHAR(200), IN ParCadExtension VARCHAR(20), IN ParBinArchivo LONGBLOB, IN ParCadUsuario VARCHAR(50),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF CHAR_LENGTH(ParCadNombreArchivo) > 200 THEN
    SET ParCadMsg = 'El nombre del archivo no debe exceder de 200 caracteres'; LEAVE proc;
  END IF;
  UPDATE Subcategorias s JOIN Categorias c ON c.idCategoria = s.idCategoria
  SET s.nombreArchivoAnexo = ParCadNombreArchivo, s.extensionAnexo = ParCadExtension, s.archivoAnexo = ParBinArchivo, s.usuarioAnexo = ParCadUsuario
  WHERE s.idSubcategoria = ParCadIdSubcategoria AND s.idCategoria = ParCadIdCategoria AND c.idBdp = ParCadIdBdp;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe la subcategoría indicada'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Archivo ', ParCadNombreArchivo, ' guardado correctamente');
END$$

CREATE PROCEDURE SubcategoriaAnexoElimina(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20), IN ParCadIdSubcategoria VARCHAR(20),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  UPDATE Subcategorias s JOIN Categorias c ON c.idCategoria = s.idCategoria
  SET s.nombreArchivoAnexo = NULL, s.extensionAnexo = NULL, s.archivoAnexo = NULL, s.usuarioAnexo = NULL
  WHERE s.idSubcategoria = ParCadIdSubcategoria AND s.idCategoria = ParCadIdCategoria AND c.idBdp = ParCadIdBdp AND s.archivoAnexo IS NOT NULL;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'La subcategoría no tiene archivo anexo'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Archivo anexo eliminado';
END$$

CREATE PROCEDURE SubcategoriaAnexoDescarga(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20), IN ParCadIdSubcategoria VARCHAR(20))
BEGIN
  SELECT s.nombreArchivoAnexo AS nombreArchivo, s.archivoAnexo AS archivo
  FROM Subcategorias s JOIN Categorias c ON c.idCategoria = s.idCategoria
  WHERE s.idSubcategoria = ParCadIdSubcategoria AND s.idCategoria = ParCadIdCategoria AND c.idBdp = ParCadIdBdp AND s.archivoAnexo IS NOT NULL;
END$$

-- ------------------------------------------------------------------ budget

CREATE PROCEDURE PresupuestoRegiones(IN ParCadIdBdp VARCHAR(20), IN ParCadUsuario VARCHAR(50))
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL
  SELECT * FROM (SELECT r.Id_Region, r.Nombre FROM cli.Regiones r JOIN Bdp b ON b.empresa = r.Id_Empresa
                 WHERE b.idBdp = ParCadIdBdp ORDER BY r.Nombre) regiones;
END$$

CREATE PROCEDURE PresupuestoDatosGlobales(IN ParCadIdBdp VARCHAR(20), IN ParCadUsuario VARCHAR(50))
BEGIN
  SELECT b.monto AS montoTotal, b.monto - IFNULL(SUM(n.monto), 0) AS montoDisponible, IFNULL(SUM(n.monto), 0) AS montoAsignado,
         IFNULL(SUM(n.montoCongelado), 0) AS montoCongelado
  FROM Bdp b LEFT JOIN PresupuestoNodos n ON n.idBdp = b.idBdp AND n.idCategoria = 0
  WHERE b.idBdp = ParCadIdBdp GROUP BY b.idBdp, b.monto;
END$$

-- The region, every category of the BDP in it and every subcategory, with their figures.
CREATE PROCEDURE PresupuestoRegion(IN ParCadIdBdp VARCHAR(20), IN ParCadIdRegion VARCHAR(10), IN ParCadUsuario VARCHAR(50))
BEGIN
  SELECT e.esRegion, e.esCategoria, e.esSubcategoria, r.Id_Region AS region, r.Nombre AS nombreRegion,
         e.categoria, e.nombreCategoria, e.subcategoria, e.nombreSubcategoria,
         IFNULL(n.monto, 0) AS monto,
         IFNULL(IF(e.esSubcategoria, n.monto - n.montoCongelado - n.montoUtilizado, n.monto - n.montoAsignadoHijos), 0) AS montoDisponible,
         IFNULL(n.montoCongelado, 0) AS montoCongelado, IFNULL(n.montoAsignadoHijos, 0) AS montoAsignadoHijos
  FROM (SELECT 1 AS esRegion, 0 AS esCategoria, 0 AS esSubcategoria, 0 AS idCategoria, 0 AS idSubcategoria,
               '' AS categoria, '' AS nombreCategoria, '' AS subcategoria, '' AS nombreSubcategoria, 0 AS orden1, '' AS orden2
        UNION ALL
        SELECT 0, 1, 0, c.idCategoria, 0, CAST(c.idCategoria AS CHAR), c.nombre, '', '', 1, c.nombre
        FROM Categorias c WHERE c.idBdp = ParCadIdBdp
        UNION ALL
        SELECT 0, 0, 1, c.idCategoria, s.idSubcategoria, CAST(c.idCategoria AS CHAR), c.nombre, CAST(s.idSubcategoria AS CHAR), s.nombre, 1, c.nombre
        FROM Categorias c JOIN Subcategorias s ON s.idCategoria = c.idCategoria WHERE c.idBdp = ParCadIdBdp) e
  JOIN cli.Regiones r ON r.Id_Region = ParCadIdRegion
  LEFT JOIN PresupuestoNodos n ON n.idBdp = ParCadIdBdp AND n.idRegion = ParCadIdRegion
       AND n.idCategoria = e.idCategoria AND n.idSubcategoria = e.idSubcategoria
  ORDER BY e.orden1, e.orden2, e.idCategoria, e.esSubcategoria, e.nombreSubcategoria;
END$$

-- Sets the budget of a region (category and subcategory '' or 0), of a category of the region
-- (subcategory '' or 0) or of a subcategory. It must cover what its children were given and what
-- it froze or used, and fit in what its parent has.
CREATE PROCEDURE PresupuestoGuarda(IN ParCadIdBdp VARCHAR(20), IN ParCadIdRegion VARCHAR(10), IN ParCadIdCategoria VARCHAR(20),
  IN ParCadIdSubcategoria VARCHAR(20), IN ParNumMonto DECIMAL(18,2), IN ParCadUsuario VARCHAR(50),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE categoria INT DEFAULT IF(IFNULL(ParCadIdCategoria, '') = '', 0, ParCadIdCategoria);
  DECLARE subcategoria INT DEFAULT IF(IFNULL(ParCadIdSubcategoria, '') = '', 0, ParCadIdSubcategoria);
  DECLARE comprometido DECIMAL(18,2) DEFAULT 0;
  DECLARE disponiblePadre DECIMAL(18,2);
  SET ParBitOpExitosa = 0;
  IF ParNumMonto IS NULL OR ParNumMonto < 0 THEN
    SET ParCadMsg = 'El monto debe ser un número mayor o igual a cero'; LEAVE proc;
  END IF;
  SELECT montoAsignadoHijos + IF(subcategoria <> 0, montoCongelado + montoUtilizado, 0) INTO comprometido
  FROM PresupuestoNodos WHERE idBdp = ParCadIdBdp AND idRegion = ParCadIdRegion AND idCategoria = categoria AND idSubcategoria = subcategoria;
  IF ParNumMonto < IFNULL(comprometido, 0) THEN
    SET ParCadMsg = CONCAT('El monto no puede ser menor a lo ya asignado o comprometido: ', FORMAT(comprometido, 2)); LEAVE proc;
  END IF;
  IF categoria = 0 THEN
    SELECT b.monto - IFNULL((SELECT SUM(p.monto) FROM Presupuestos p WHERE p.idBdp = b.idBdp AND p.idCategoria = 0 AND p.idRegion <> ParCadIdRegion), 0)
      INTO disponiblePadre FROM Bdp b WHERE b.idBdp = ParCadIdBdp;
  ELSEIF subcategoria = 0 THEN
    SELECT IFNULL(MAX(p.monto), 0) - IFNULL((SELECT SUM(h.monto) FROM Presupuestos h WHERE h.idBdp = ParCadIdBdp AND h.idRegion = ParCadIdRegion
                                             AND h.idCategoria NOT IN (0, categoria) AND h.idSubcategoria = 0), 0)
      INTO disponiblePadre FROM Presupuestos p WHERE p.idBdp = ParCadIdBdp AND p.idRegion = ParCadIdRegion AND p.idCategoria = 0;
  ELSE
    SELECT IFNULL(MAX(p.monto), 0) - IFNULL((SELECT SUM(h.monto) FROM Presupuestos h WHERE h.idBdp = ParCadIdBdp AND h.idRegion = ParCadIdRegion
                                             AND h.idCategoria = categoria AND h.idSubcategoria NOT IN (0, subcategoria)), 0)
      INTO disponiblePadre FROM Presupuestos p WHERE p.idBdp = ParCadIdBdp AND p.idRegion = ParCadIdRegion AND p.idCategoria = categoria AND p.idSubcategoria = 0;
  END IF;
  IF disponiblePadre IS NULL THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  IF ParNumMonto > disponiblePadre THEN
    SET ParCadMsg = CONCAT('El monto excede lo disponible para asignar: ', FORMAT(disponiblePadre, 2)); LEAVE proc;
  END IF;
  INSERT INTO Presupuestos (idBdp, idRegion, idCategoria, idSubcategoria, monto, usuario)
  VALUES (ParCadIdBdp, ParCadIdRegion, categoria, subcategoria, ParNumMonto, ParCadUsuario)
  ON DUPLICATE KEY UPDATE monto = ParNumMonto, usuario = ParCadUsuario, fum = NOW();
  SET ParBitOpExitosa = 1, ParCadMsg = 'Presupuesto actualizado';
END$$

CREATE PROCEDURE BdpAbreSistema(IN ParCadIdBdp VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp AND abierto = 1) THEN
    SET ParCadMsg = 'El sistema BDP ya se encuentra abierto'; LEAVE proc;
  END IF;
  UPDATE Bdp SET abierto = 1, fum = NOW() WHERE idBdp = ParCadIdBdp;
  SET ParBitOpExitosa = 1,
      ParCadMsg = 'Sistema BDP abierto: ya no se podrán añadir categorías ni subcategorías, ni eliminar cuentas contables';
END$$

-- Set 0: categories and subcategories with their accounts; set 1: the budget of every region.
CREATE PROCEDURE BdpResumen(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT c.nombre AS nombreCategoria, IFNULL(s.nombre, '') AS nombreSubcategoria, r.ctaContable AS id_cuentactb, cc.nombre AS nombreCtaContable
  FROM RelacionCatCtasContables r JOIN Categorias c ON c.idCategoria = r.idCategoria
  LEFT JOIN Subcategorias s ON s.idSubcategoria = r.idSubcategoria JOIN CuentasContables cc ON cc.ctaContable = r.ctaContable
  WHERE r.idBdp = ParCadIdBdp ORDER BY c.nombre, s.nombre, r.ctaContable;
  SELECT rg.Nombre AS Region, IFNULL(c.nombre, '') AS nombreCategoria, IFNULL(s.nombre, '') AS nombre, n.monto,
         IF(n.idSubcategoria <> 0, n.monto - n.montoCongelado - n.montoUtilizado, n.monto - n.montoAsignadoHijos) AS montoDisponible,
         n.montoCongelado, n.montoUtilizado, n.montoAsignadoHijos
  FROM PresupuestoNodos n JOIN cli.Regiones rg ON rg.Id_Region = n.idRegion
  LEFT JOIN Categorias c ON c.idCategoria = n.idCategoria LEFT JOIN Subcategorias s ON s.idSubcategoria = n.idSubcategoria
  WHERE n.idBdp = ParCadIdBdp ORDER BY rg.Nombre, c.nombre, n.idSubcategoria <> 0, s.nombre;
END$$

DELIMITER ;
